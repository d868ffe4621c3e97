' Stand-in for Codes\faac.exe, the AAC encoder that RingtonesForm starts to turn a wav into an .m4r:
'   faac -w -o "out.m4r" "in.wav"      (-w: AAC in an MP4 container)
' It hands the encoding to ffmpeg and prints faac's "ETA" header and one progress line, which the
' caller reads from standard output. The exit code is ffmpeg's.
Module faac

    Function Main(ByVal args As String()) As Integer
        Dim strOutput As String = Nothing
        Dim strInput As String = Nothing
        Dim blnMp4 As Boolean = False
        Dim i As Integer = 0
        Do While i < args.Length
            Select Case args(i)
                Case "-w"
                    blnMp4 = True
                Case "-o"
                    i += 1
                    If i < args.Length Then strOutput = args(i)
                Case Else
                    strInput = args(i)
            End Select
            i += 1
        Loop
        If strInput Is Nothing OrElse strOutput Is Nothing Then
            Console.Error.WriteLine("usage: faac [-w] -o <output> <input.wav>")
            Return 1
        End If
        strInput = strInput.Replace("\"c, Path.DirectorySeparatorChar)
        strOutput = strOutput.Replace("\"c, Path.DirectorySeparatorChar)

        Console.WriteLine(" frame          | bitrate | elapsed/estim | play/CPU | ETA")
        Dim intExit As Integer
        Using p As New Process
            p.StartInfo.FileName = "ffmpeg"
            p.StartInfo.Arguments = "-y -loglevel error -i """ & strInput & """ -c:a aac -f " & IIf(blnMp4, "ipod", "adts") & " """ & strOutput & """"
            p.StartInfo.UseShellExecute = False
            p.Start()
            p.WaitForExit()
            intExit = p.ExitCode
        End Using
        If intExit = 0 Then Console.WriteLine(" (100%) |  128.0  |    0.0/0.0    |   0.00x | 0.0")
        Return intExit
    End Function

End Module
