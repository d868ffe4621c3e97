Option Strict On
Partial Public Class SpellClass

    ''' <summary>
    ''' Assignable only in a Shared constructor; array elements stay writable.
    ''' </summary>
    Private Shared ReadOnly _spellMusicCode() As String

    Private Shared ReadOnly _spellCodeIndex(,) As Integer
    Private Shared ReadOnly _charIndex() As String
    Private Shared ReadOnly _charIndex2() As String


End Class
