' Orders ListViewItem objects by the sub-item at one column index, and flips the sign for
' descending order. It compares either as text through String.Compare or as integers read from
' each sub-item's Tag. Column and SortOrder can be changed later, but the tag mode can only be
' chosen through the three-argument constructor.
Imports System.Collections

Public Class ListViewItemComparer
  Implements IComparer


  Private m_intcol As Integer
  Private m_orderByTag As Boolean
  Private m_order As SortOrder



  Public Property Column() As Integer
    Get
      Return m_intcol
    End Get
    Set(ByVal Value As Integer)
      m_intcol = Value
    End Set
  End Property
  Public Property SortOrder() As SortOrder
    Get
      Return m_order
    End Get
    Set(ByVal Value As SortOrder)
      m_order = Value
    End Set
  End Property

  Public Sub New()
    ' Initialize the column to '0'.
    m_intcol = 0
    m_order = Windows.Forms.SortOrder.Ascending
  End Sub

  Public Sub New(ByVal column As Integer, ByVal order As SortOrder)
    m_intcol = column
    m_order = order
  End Sub

  Public Sub New(ByVal column As Integer, ByVal order As SortOrder, ByVal orderByTag As Boolean)
    m_intcol = column
    m_order = order
    m_orderByTag = orderByTag
  End Sub


  ' Perform the comparison of two objects.
  Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

    Dim retval As Integer = -1

    If m_orderByTag = False Then
      ' by text
      retval = System.String.Compare(CType(x, ListViewItem).SubItems(m_intcol).Text, CType(y, ListViewItem).SubItems(m_intcol).Text)
    Else
      'order by id
      Dim intXID As Integer = CInt(CType(x, ListViewItem).SubItems(m_intcol).Tag)
      Dim intYID As Integer = CInt(CType(y, ListViewItem).SubItems(m_intcol).Tag)
      ' Example: tags 5 and 9 give -4, so x sorts first; with Descending the result becomes 4.
      retval = intXID - intYID
    End If
    ' Any order other than Descending, including None, keeps the ascending result.
    If (m_order = Windows.Forms.SortOrder.Descending) Then
      retval *= -1
    End If

    Return retval
  End Function
End Class
