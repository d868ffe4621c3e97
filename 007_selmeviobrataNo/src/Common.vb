' File helpers for detecting a text encoding and comparing files by MD5. CheckEncoding picks an
' Encoding from a file's first bytes. The hash functions all express the MD5 digest as a Base64
' string. So CompareHash expects a value in the form GetHash returns, and CompareFile compares two
' such strings after a cheaper length check.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports System.Text


Public Module Common

    ''' <summary>
    ''' Only the first two bytes are read. Hex does not pad, so 0x0F gives "F". The result is UTF-8
    ''' for EF BB (the third BOM byte is not checked), big-endian for FE FF and little-endian for FF
    ''' FE. A file shorter than two bytes, a missing file, or one that cannot be opened for reading
    ''' yields Encoding.Default.
    ''' </summary>
    Public Function CheckEncoding(ByVal file As String) As System.Text.Encoding

        Dim sr As System.Text.Encoding = System.Text.Encoding.Default
        Try
            ' FileShare.ReadWrite lets the file be read while another process holds it open for
            ' writing. Any failure to open or read falls through to Encoding.Default.
            Using fs As New IO.FileStream(file, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                Dim bom(1) As Byte
                fs.Read(bom, 0, 2)
                Dim value As String = Hex(bom(0)) + Hex(bom(1))
                Select Case value
                    Case "EFBB"
                        sr = System.Text.Encoding.UTF8
                    Case "FEFF"
                        sr = System.Text.Encoding.BigEndianUnicode
                    Case "FFFE"
                        sr = System.Text.Encoding.Unicode
                    Case Else
                        sr = System.Text.Encoding.Default
                End Select
                Return sr
            End Using
        Catch ex As Exception
            sr = System.Text.Encoding.Default
        End Try
        Return sr
    End Function

    Public Function CompareFile(ByVal filePath1 As String, ByVal filePath2 As String) As Boolean

        Dim compareResult As Boolean = False
        Using fileStream1 As New FileStream(filePath1, FileMode.Open, FileAccess.Read)
        Using fileStream2 As New FileStream(filePath2, FileMode.Open, FileAccess.Read)

        ' Files of different length return False without being hashed; only files of equal length
        ' are read in full.
        If fileStream1.Length = fileStream2.Length Then
            Dim hashValue1 As Byte()
            Dim hashValue2 As Byte()
            Dim md5Instance As New MD5CryptoServiceProvider

            ' Each stream is freshly opened, so ComputeHash reads it from start to end. One MD5
            ' instance serves both calls because ComputeHash starts a new digest each time.
            hashValue1 = md5Instance.ComputeHash(fileStream1)
            hashValue2 = md5Instance.ComputeHash(fileStream2)

            Dim stringForm1 As String = Convert.ToBase64String(hashValue1)
            Dim stringForm2 As String = Convert.ToBase64String(hashValue2)

            If stringForm1 = stringForm2 Then
                compareResult = True
            End If
        End If

        End Using
        End Using

        Return compareResult

    End Function

    Public Function CompareHash(ByVal filepath As String, ByVal hash As String) As Boolean

        ' Open failures, such as a missing file, are not caught here and reach the caller.
        Dim fileStream As New FileStream(filepath, FileMode.Open, FileAccess.Read)
        Dim hashValue As Byte()
        Dim md5Instance As New MD5CryptoServiceProvider

        hashValue = md5Instance.ComputeHash(fileStream)
        fileStream.Close()

        Dim stringForm As String = Convert.ToBase64String(hashValue)

        ' The hash argument must be the Base64 text of the 16-byte digest, 24 characters long, in
        ' the form GetHash produces.
        If stringForm = hash Then
            Return True
        End If
        Return False
    End Function


    Public Function GetHash(ByVal filePath As String) As String

        Dim fs As New FileStream(filePath, FileMode.Open, FileAccess.Read)
        Dim md5 As New MD5CryptoServiceProvider
        Dim hashBytes As Byte() = md5.ComputeHash(fs)
        fs.Close()

        Return Convert.ToBase64String(hashBytes)
    End Function

End Module
