''' <summary>
''' Event data reporting progress as a current count out of a total; both values stay writable after
''' construction.
''' </summary>
Public Class CommonProgressEventArgs
  Inherits EventArgs
  Private m_current As Integer
  Private m_total As Integer

  ''' <summary>
  ''' Stores both counts as given, with no range check.
  ''' </summary>
  Public Sub New(ByVal cur As Integer, ByVal tol As Integer)
    m_current = cur
    m_total = tol
  End Sub
  Public Property Current() As Integer
    Get
      Return m_current
    End Get
    Set(ByVal Value As Integer)
      m_current = Value
    End Set
  End Property

  Public Property Total() As Integer
    Get
      Return m_total
    End Get
    Set(ByVal Value As Integer)
      m_total = Value
    End Set
  End Property

End Class
