Option Strict On
Partial Public Class SpellClass

    ''' <summary>
    ''' Assignable only in a Shared constructor; array elements stay writable.
    ''' </summary>
    Private Shared ReadOnly _spellMusicCode() As String

    Private Shared ReadOnly _spellCodeIndex(,) As Integer
    Private Shared ReadOnly _charIndex() As String
    Private Shared ReadOnly _charIndex2() As String

    ''' <summary>
    ''' Fills the tables from py.dat, which is built into this assembly: one line "字","PINYIN"
    ''' for each GB2312 character. Its rows of Latin letters and digits serve the address book's
    ''' sort triggers and are passed over, since MakeSpellCode keeps those single bytes as they are.
    ''' Syllables are numbered from 1 in the order they first appear.
    ''' Row 0xA2 holds numbered symbols (roman numerals, circled and bracketed numbers), each
    ''' spelled as its number.
    ''' </summary>
    Shared Sub New()
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("GB2312")
        Dim syllables As New System.Collections.Generic.List(Of String)
        _spellCodeIndex = New Integer(125, 190) {}
        Using sr As New System.IO.StreamReader(GetType(SpellClass).Assembly.GetManifestResourceStream("py.dat"), System.Text.Encoding.UTF8)
            Dim line As String = sr.ReadLine()
            Do While line IsNot Nothing
                Dim parts() As String = line.Split(","c)
                If parts.Length = 2 AndAlso Not line.StartsWith("'") AndAlso AscW(line(1)) > 127 Then
                    Dim b() As Byte = enc.GetBytes(parts(0).Trim(""""c))
                    Dim syllable As String = parts(1).Trim(""""c)
                    Dim n As Integer = syllables.IndexOf(syllable) + 1
                    If n = 0 Then
                        syllables.Add(syllable)
                        n = syllables.Count
                    End If
                    _spellCodeIndex(b(0) - 129, b(1) - 64) = n
                End If
                line = sr.ReadLine()
            Loop
        End Using
        _spellMusicCode = syllables.ToArray()
        _charIndex = New String(94) {}
        For i As Integer = 1 To 94
            Dim v As Double = Char.GetNumericValue(enc.GetString(New Byte() {162, CByte(160 + i)}), 0)
            _charIndex(i) = If(v >= 0, CInt(v).ToString(), "")
        Next
    End Sub


End Class
