''' <summary>
''' Serializable data carrier for a contact's personal record: an integer ID, a group name, name
''' parts, organisation details, a note and three optional timestamps. Every property passes
''' straight through to its backing field with no validation, trimming or conversion, so empty
''' strings and Nothing are stored exactly as given. ContactDTO pairs one instance with that
''' contact's lists of PropertyDTO and AddressDTO entries.
''' </summary>
<Serializable()> _
Public Class PersonDTO
  ''' <summary>
  ''' Defaults to -1, so a new instance reports -1 from ID until a value is assigned.
  ''' </summary>
  Private m_ID As Integer = -1
  ''' <summary>
  ''' The string fields start as Nothing, not as empty strings, until they are assigned.
  ''' </summary>
  Private m_groupName As String
  Private m_firstName As String
  Private m_lastName As String
  Private m_middleName As String
  Private m_nickName As String
  Private m_suffix As String
  Private m_prefix As String
  Private m_organization As String
  Private m_department As String
  Private m_jobTitle As String
  Private m_note As String
  ''' <summary>
  ''' Nullable, so an unknown birthday stays Nothing instead of falling back to DateTime.MinValue;
  ''' HasValue tells the two cases apart.
  ''' </summary>
  Private m_birthday As DateTime? = Nothing
  ''' <summary>
  ''' Both timestamps are nullable as well and start as Nothing until the caller sets them.
  ''' </summary>
  Private m_creationTime As DateTime? = Nothing
  Private m_lastModificationTime As DateTime? = Nothing


  Public Property ID() As Integer
    Get
      Return m_ID
    End Get
    Set(ByVal Value As Integer)
      m_ID = Value
    End Set
  End Property
  Public Property GroupName() As String
    Get
      Return m_groupName
    End Get
    Set(ByVal Value As String)
      m_groupName = Value
    End Set
  End Property
  Public Property FirstName() As String
    Get
      Return m_firstName
    End Get
    Set(ByVal Value As String)
      m_firstName = Value
    End Set
  End Property
  Public Property LastName() As String
    Get
      Return m_lastName
    End Get
    Set(ByVal Value As String)
      m_lastName = Value
    End Set
  End Property
  Public Property MiddleName() As String
    Get
      Return m_middleName
    End Get
    Set(ByVal Value As String)
      m_middleName = Value
    End Set
  End Property
  Public Property NickName() As String
    Get
      Return m_nickName
    End Get
    Set(ByVal Value As String)
      m_nickName = Value
    End Set
  End Property
  Public Property Suffix() As String
    Get
      Return m_suffix
    End Get
    Set(ByVal Value As String)
      m_suffix = Value
    End Set
  End Property
  Public Property Prefix() As String
    Get
      Return m_prefix
    End Get
    Set(ByVal Value As String)
      m_prefix = Value
    End Set
  End Property
  Public Property Organization() As String
    Get
      Return m_organization
    End Get
    Set(ByVal Value As String)
      m_organization = Value
    End Set
  End Property
  Public Property Department() As String
    Get
      Return m_department
    End Get
    Set(ByVal Value As String)
      m_department = Value
    End Set
  End Property
  Public Property JobTitle() As String
    Get
      Return m_jobTitle
    End Get
    Set(ByVal Value As String)
      m_jobTitle = Value
    End Set
  End Property
  Public Property Note() As String
    Get
      Return m_note
    End Get
    Set(ByVal Value As String)
      m_note = Value
    End Set
  End Property
  ''' <summary>
  ''' Returns the nullable as stored; reading Value on it while it is Nothing throws
  ''' InvalidOperationException, so check HasValue first.
  ''' </summary>
  Public Property Birthday() As DateTime?
    Get
      Return m_birthday
    End Get
    Set(ByVal Value As DateTime?)
      m_birthday = Value
    End Set
  End Property

  Public Property CreationTime() As DateTime?
    Get
      Return m_creationTime
    End Get
    Set(ByVal Value As DateTime?)
      m_creationTime = Value
    End Set
  End Property
  Public Property LastModificationTime() As DateTime?
    Get
      Return m_lastModificationTime
    End Get
    Set(ByVal Value As DateTime?)
      m_lastModificationTime = Value
    End Set
  End Property
End Class
