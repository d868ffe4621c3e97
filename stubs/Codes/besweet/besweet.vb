' Stand-in for Codes\besweet.exe, the audio converter that RingtonesForm starts to turn an mp3 into
' a wav:  besweet -core( -input "in.mp3" -output "out.wav" -2ch ) -ota( -hybridgain )
' It hands the conversion to ffmpeg (-2ch: two channels; -hybridgain: peaks limited so the gain
' never clips). The exit code is ffmpeg's.
Module besweet

    Function Main(ByVal args As String()) As Integer
        Dim lstArgs As New List(Of String)(args)
        Dim strInput As String = Arg(lstArgs, "-input")
        Dim strOutput As String = Arg(lstArgs, "-output")
        If strInput Is Nothing OrElse strOutput Is Nothing Then
            Console.Error.WriteLine("usage: besweet -core( -input <file> -output <file.wav> [-2ch] ) [-ota( -hybridgain )]")
            Return 1
        End If

        Dim strFfmpeg As String = "-y -loglevel error -i """ & strInput & """"
        If lstArgs.Contains("-2ch") Then strFfmpeg &= " -ac 2"
        If lstArgs.Contains("-hybridgain") Then strFfmpeg &= " -af alimiter"
        Return Ffmpeg(strFfmpeg & " -f wav """ & strOutput & """")
    End Function

    ''' <summary>The value after a switch, as a local path.</summary>
    Function Arg(ByVal lstArgs As List(Of String), ByVal strName As String) As String
        Dim i As Integer = lstArgs.IndexOf(strName)
        If i < 0 OrElse i + 1 >= lstArgs.Count Then Return Nothing
        Return lstArgs(i + 1).Replace("\"c, Path.DirectorySeparatorChar)
    End Function

    Function Ffmpeg(ByVal strArguments As String) As Integer
        Using p As New Process
            p.StartInfo.FileName = "ffmpeg"
            p.StartInfo.Arguments = strArguments
            p.StartInfo.UseShellExecute = False
            p.Start()
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function

End Module
