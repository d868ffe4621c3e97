''' <summary>
''' Event data describing a clash between a source contact and a target contact, with two writable
''' fields for the handler's answer. Unless a handler changes them, HandleType stays
''' ConflictHandleType.SkipOne and DoNotBother stays False, so the raising code sees those defaults.
''' </summary>
Public Class DataConflictEventArgs
  Inherits EventArgs
  Private m_srcData As ContactDTO
  Private m_tagData As ContactDTO
  Private m_handleType As ConflictHandleType = ConflictHandleType.SkipOne
  Private m_doNotBother As Boolean = False

  Public Property SrcData() As ContactDTO
    Get
      Return m_srcData
    End Get
    Set(ByVal value As ContactDTO)
      m_srcData = value
    End Set
  End Property

  Public Property TagData() As ContactDTO
    Get
      Return m_tagData
    End Get
    Set(ByVal value As ContactDTO)
      m_tagData = value
    End Set
  End Property
  Public Property HandleType() As ConflictHandleType
    Get
      Return m_handleType
    End Get
    Set(ByVal value As ConflictHandleType)
      m_handleType = value
    End Set
  End Property

  Public Property DoNotBother() As Boolean
    Get
      Return m_doNotBother
    End Get
    Set(ByVal value As Boolean)
      m_doNotBother = value
    End Set
  End Property
End Class
