' Stand-in for the outside UMD e-book library that EBookForm calls: UMDFile.Read(path) and the
' Content of each of its Chapters. Written from those callers; it reads text UMD files.
'
' A UMD file is the magic 89 9B 9A DE, then records: "#" + type (UInt16) + flag (byte) + length
' (byte, header included) + data, and "$" + check (UInt32) + length (UInt32, header included) +
' data. A "#" record of type &H81..&H87 ends in a 4-byte check naming the "$" record that holds its
' table: &H81 the order of the content blocks, &H83 the chapter offsets. Every other "$" record is a
' zlib-compressed block of the book's UTF-16LE text, where U+2029 marks a line break.
Imports System.IO.Compression

Namespace UMD

    Public Class Chapter
        Private mstrContent As String

        Friend Sub New(ByVal content As String)
            mstrContent = content
        End Sub

        Public ReadOnly Property Content() As String
            Get
                Return mstrContent
            End Get
        End Property
    End Class

    Public Class UMDFile
        Private mChapters As New List(Of Chapter)

        Public ReadOnly Property Chapters() As List(Of Chapter)
            Get
                Return mChapters
            End Get
        End Property

        Public Sub Read(ByVal path As String)
            Dim tables As New Dictionary(Of UInteger, Integer)   ' check -> "#" type whose table it is
            Dim blocks As New Dictionary(Of UInteger, Byte())    ' content blocks by check
            Dim order As New List(Of UInteger)                   ' content blocks as they stand in the file
            Dim offsets As New List(Of Integer)

            mChapters.Clear()
            Using reader As New BinaryReader(File.OpenRead(path))
                If reader.ReadUInt32() <> &HDE9A9B89UI Then Throw New InvalidDataException("Not a UMD file: " & path)
                Dim stream As Stream = reader.BaseStream
                Do While stream.Position < stream.Length
                    Select Case reader.ReadByte()
                        Case AscW("#"c)
                            Dim type As Integer = reader.ReadUInt16()
                            reader.ReadByte()
                            Dim data As Byte() = reader.ReadBytes(reader.ReadByte() - 5)
                            If type >= &H81 AndAlso type <= &H87 AndAlso data.Length >= 4 Then tables(BitConverter.ToUInt32(data, data.Length - 4)) = type
                            If type = &HC Then Exit Do
                        Case AscW("$"c)
                            Dim check As UInteger = reader.ReadUInt32()
                            Dim data As Byte() = reader.ReadBytes(CInt(reader.ReadUInt32()) - 9)
                            If Not tables.ContainsKey(check) Then
                                blocks(check) = Inflate(data)
                                order.Add(check)
                            ElseIf tables(check) = &H81 Then
                                order.Clear()
                                For i As Integer = 0 To data.Length - 4 Step 4
                                    order.Add(BitConverter.ToUInt32(data, i))
                                Next
                            ElseIf tables(check) = &H83 Then
                                For i As Integer = 0 To data.Length - 4 Step 4
                                    offsets.Add(BitConverter.ToInt32(data, i))
                                Next
                            End If
                        Case Else
                            Throw New InvalidDataException("Broken UMD file: " & path)
                    End Select
                Loop
            End Using

            ' The text is the content blocks in order; each chapter runs from its offset to the next.
            Dim text As New MemoryStream()
            For Each check As UInteger In order
                If blocks.ContainsKey(check) Then text.Write(blocks(check), 0, blocks(check).Length)
            Next
            Dim bytes As Byte() = text.ToArray()
            If offsets.Count = 0 Then offsets.Add(0)
            For i As Integer = 0 To offsets.Count - 1
                Dim first As Integer = Math.Min(offsets(i), bytes.Length)
                Dim last As Integer = If(i + 1 < offsets.Count, Math.Min(offsets(i + 1), bytes.Length), bytes.Length)
                Dim content As String = System.Text.Encoding.Unicode.GetString(bytes, first, Math.Max(last - first, 0))
                mChapters.Add(New Chapter(content.Replace(ChrW(&H2029), vbCrLf)))
            Next
        End Sub

        ''' <summary>Unpacks a zlib block (2-byte header, deflate data, Adler-32).</summary>
        Private Shared Function Inflate(ByVal data As Byte()) As Byte()
            Using input As New DeflateStream(New MemoryStream(data, 2, data.Length - 2), CompressionMode.Decompress), output As New MemoryStream()
                input.CopyTo(output)
                Return output.ToArray()
            End Using
        End Function
    End Class

End Namespace
