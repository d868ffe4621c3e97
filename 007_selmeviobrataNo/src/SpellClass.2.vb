' Turns a string into spelling code by encoding it as GB2312 and walking the bytes. A byte of 129
' or above starts a two-byte character, which is looked up by row and column; any other byte is a
' single-byte character that is passed through or dropped. SpellOptions flags are tested with And,
' so they can be combined. They choose whether only first letters are kept, whether unknown
' characters become a question mark, and whether symbols survive.
Partial Public Class SpellClass

#Region "public method"
    Public Shared Function MakeSpellCode(ByVal strChinese As String, ByVal options As SpellOptions) As String
        Dim enc As System.Text.Encoding = _
                System.Text.Encoding.GetEncoding("GB2312")
        ' GB2312 uses one byte for ASCII and two for each Chinese character or full-width symbol,
        ' and the two-step walk below relies on that.
        Dim ChineseCharacters As Byte() = enc.GetBytes(strChinese)
        Dim i As Integer = 0
        Dim index As Integer
        Dim res As New Text.StringBuilder
        Dim speStr As String = ""
        While (i < ChineseCharacters.Length)
            If (ChineseCharacters(i) >= 129 AndAlso ChineseCharacters(i + 1) >= 64) Then
                Select Case ChineseCharacters(i)
                    Case 163
                        ' Row 163 holds full-width forms of ASCII, and dropping the high bit of
                        ' the second byte recovers the ASCII character. For example, 0xA3 0xC1
                        ' gives 0xC1 - 128 = 65, which is 'A'.
                        speStr = Chr(ChineseCharacters(i + 1) - 128).ToString()
                        ' Without this option only letters and digits survive from this row. With
                        ' it every full-width symbol is kept.
                        If (options And SpellOptions.EnableUnicodeLetter) <> SpellOptions.EnableUnicodeLetter Then
                            If (Asc(speStr(0)) < 97 OrElse Asc(speStr(0)) > 122) AndAlso _
                                (Asc(speStr(0)) < 65 OrElse Asc(speStr(0)) > 90) AndAlso _
                                (Asc(speStr(0)) < 48 OrElse Asc(speStr(0)) > 57) Then
                                speStr = ""
                            End If
                        End If

                    Case 162
                        If ChineseCharacters(i + 1) > 160 Then
                            speStr = _charIndex(ChineseCharacters(i + 1) - 160)
                        Else
                            If (options And SpellOptions.TranslateUnknowWordToInterrogation) = SpellOptions.TranslateUnknowWordToInterrogation Then
                                speStr = "?"
                            Else
                                speStr = ""
                            End If
                        End If
                    Case 166
                        Throw New Exception("TO DO")
                    Case Else
                        ' The lead byte picks the row and the trail byte picks the column. The
                        ' stored value is one-based, so a 0 entry becomes -1, meaning no spelling
                        ' is known.
                        index = _spellCodeIndex(ChineseCharacters(i) - 129, ChineseCharacters(i + 1) - 64) - 1
                        If index < 0 Then
                            If (options And SpellOptions.TranslateUnknowWordToInterrogation) = SpellOptions.TranslateUnknowWordToInterrogation Then
                                speStr = "?"
                            Else
                                speStr = ""
                            End If
                        Else
                            If (options And SpellOptions.FirstLetterOnly) = SpellOptions.FirstLetterOnly Then
                                ' FirstLetterOnly keeps just the first character of the
                                ' upper-cased spelling.
                                speStr = _spellMusicCode(index).ToUpper.Substring(0, 1)
                            Else
                                speStr = _spellMusicCode(index).ToUpper
                            End If

                        End If
                End Select
                res.Append(speStr)

                ' Skips both bytes, so the trail byte is never read again as a character of its
                ' own.
                i = i + 2
            Else
                ' On the single-byte path, EnableUnicodeLetter keeps every byte upper-cased.
                ' Without it only ASCII letters and digits are kept, so "a1-b" yields "A1B".
                If (options And SpellOptions.EnableUnicodeLetter) = SpellOptions.EnableUnicodeLetter Then
                    res.Append(Chr(ChineseCharacters(i)).ToString.ToUpper)
                Else
                    If (ChineseCharacters(i) >= 97 AndAlso ChineseCharacters(i) <= 122) OrElse _
                        (ChineseCharacters(i) >= 65 AndAlso ChineseCharacters(i) <= 90) OrElse _
                        (ChineseCharacters(i) >= 48 AndAlso ChineseCharacters(i) <= 57) Then
                        res.Append(Chr(ChineseCharacters(i)).ToString.ToUpper)
                    End If
                End If
                i = i + 1
            End If
        End While
        Return res.ToString()
    End Function
#End Region

End Class
