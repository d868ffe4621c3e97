Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports PriviZo.WindowsAPI
''' <summary>
''' Flags: each value is a separate bit, so options combine, e.g. FirstLetterOnly Or
''' EnableUnicodeLetter = 5.
''' </summary>
<Flags()> _
Public Enum SpellOptions
    ''' <summary>
    ''' use only first letter of each syllable.
    ''' </summary>
    FirstLetterOnly = 1
    ''' <summary>
    ''' put interrogation to cover unknow word.
    ''' </summary>
    TranslateUnknowWordToInterrogation = 2
    ''' <summary>
    ''' enable unicode letter as unknow word.
    ''' </summary>
    EnableUnicodeLetter = 4
    All = FirstLetterOnly Or TranslateUnknowWordToInterrogation Or EnableUnicodeLetter
End Enum
