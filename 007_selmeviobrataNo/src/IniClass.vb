Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Reads and writes INI files in managed code, the way the Windows profile calls did: sections and
''' keys match whatever their case, a missing file, section or key gives the default, and a write
''' creates the file, section or key it lacks and keeps every other line. The file's encoding is
''' kept (Common.CheckEncoding).
''' </summary>
Public Class IniClass

    Public Shared Function GetPrivateProfileInt(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
        Dim value As String = GetPrivateProfileString(lpAppName, lpKeyName, Nothing, lpFileName)
        If value Is Nothing Then Return nDefault
        ' The leading whole number counts: "12abc" gives 12, and text without one gives 0.
        Dim m As Match = Regex.Match(value, "^[-+]?\d+")
        Return CInt(IIf(m.Success, Val(m.Value), 0))
    End Function

    Public Shared Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Try
            Dim lines As List(Of String) = ReadLines(lpFileName)
            Dim i As Integer = FindSection(lines, lpAppName)
            If i < 0 Then
                lines.Add("[" & lpAppName & "]")
                lines.Add(lpKeyName & "=" & lpString)
            Else
                ' A new key goes after the last non-blank line of its section.
                Dim last As Integer = i
                i += 1
                Do While i < lines.Count AndAlso Not lines(i).TrimStart.StartsWith("[")
                    If String.Equals(KeyOf(lines(i)), lpKeyName, StringComparison.OrdinalIgnoreCase) Then
                        lines(i) = KeyOf(lines(i)) & "=" & lpString
                        last = -1
                        Exit Do
                    End If
                    If lines(i).Trim.Length > 0 Then last = i
                    i += 1
                Loop
                If last >= 0 Then lines.Insert(last + 1, lpKeyName & "=" & lpString)
            End If
            File.WriteAllLines(lpFileName, lines.ToArray, Common.CheckEncoding(lpFileName))
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function GetIniSectionKey(ByVal section As String, ByVal key As String, ByVal fileName As String) As String
        Return GetPrivateProfileString(section, key, "", fileName)
    End Function

    Public Function SetIniSectionKey(ByVal section As String, ByVal key As String, ByVal value As String, ByVal fileName As String) As Boolean
        Return WritePrivateProfileString(section, key, value, fileName) <> 0
    End Function

    ''' <summary>
    ''' The section names in file order, joined by vbNullChar.
    ''' </summary>
    Public Function GetIniAllSection(ByVal fileName As String) As String
        Dim names As New List(Of String)
        For Each line As String In ReadLines(fileName)
            If SectionOf(line) IsNot Nothing Then names.Add(SectionOf(line))
        Next
        Return String.Join(vbNullChar, names.ToArray)
    End Function

    ''' <summary>
    ''' The key names of one section in file order, joined by vbNullChar.
    ''' </summary>
    Public Function GetIniSectionAllKey(ByVal section As String, ByVal fileName As String) As String
        Dim names As New List(Of String)
        Dim lines As List(Of String) = ReadLines(fileName)
        Dim i As Integer = FindSection(lines, section) + 1
        Do While i > 0 AndAlso i < lines.Count AndAlso SectionOf(lines(i)) Is Nothing
            If KeyOf(lines(i)) IsNot Nothing Then names.Add(KeyOf(lines(i)))
            i += 1
        Loop
        Return String.Join(vbNullChar, names.ToArray)
    End Function

    Private Shared Function GetPrivateProfileString(ByVal section As String, ByVal key As String, ByVal defaultValue As String, ByVal fileName As String) As String
        Dim lines As List(Of String) = ReadLines(fileName)
        Dim i As Integer = FindSection(lines, section) + 1
        Do While i > 0 AndAlso i < lines.Count AndAlso SectionOf(lines(i)) Is Nothing
            If String.Equals(KeyOf(lines(i)), key, StringComparison.OrdinalIgnoreCase) Then
                Return lines(i).Substring(lines(i).IndexOf("="c) + 1).Trim
            End If
            i += 1
        Loop
        Return defaultValue
    End Function

    Private Shared Function ReadLines(ByVal fileName As String) As List(Of String)
        If Not File.Exists(fileName) Then Return New List(Of String)
        Return New List(Of String)(File.ReadAllLines(fileName, Common.CheckEncoding(fileName)))
    End Function

    Private Shared Function FindSection(ByVal lines As List(Of String), ByVal section As String) As Integer
        For i As Integer = 0 To lines.Count - 1
            If String.Equals(SectionOf(lines(i)), section, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' "[name]" gives name; any other line gives Nothing.
    ''' </summary>
    Private Shared Function SectionOf(ByVal line As String) As String
        line = line.Trim
        If line.StartsWith("[") AndAlso line.IndexOf("]"c) > 0 Then Return line.Substring(1, line.IndexOf("]"c) - 1).Trim
        Return Nothing
    End Function

    ''' <summary>
    ''' "key=value" gives key; comments (";") and lines without "=" give Nothing.
    ''' </summary>
    Private Shared Function KeyOf(ByVal line As String) As String
        If line.TrimStart.StartsWith(";") OrElse line.IndexOf("="c) < 0 Then Return Nothing
        Return line.Substring(0, line.IndexOf("="c)).Trim
    End Function

End Class
