' Downloads a URL to a local file over HTTP on the calling thread. Every overload that returns a
' path forwards to the five-argument DownLoadFile, which can name the file from the response and
' report progress to a late-bound object. The Boolean overloads write to a given path and report
' progress to a ProgressBar or a WaitForm. Each download sends an HttpWebRequest with a 5-second
' timeout, redirects allowed and a set user agent. It copies the body in fixed-size chunks and
' raises ProgressChanged after each one. Errors are caught, optionally shown in a message box, and
' returned as "" or False.
Imports System
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms


Public Class Http

    ''' <summary>
    ''' 下载文件，并返回下载后的文件的本地存放的全路径
    ''' </summary>
    ''' <param name="URL"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DownLoadFile(ByVal URL As String) As String
        ' An empty file argument makes the full overload name the file after the response URL and
        ' save it in the temp folder.
        Return DownLoadFile(URL, "", False, False, Nothing)
    End Function

    Public Function DownLoadFile(ByVal URL As String, ByVal tallaRel As Object) As String
        Return DownLoadFile(URL, "", False, False, tallaRel)
    End Function

    Public Function DownLoadFile(ByVal URL As String, ByVal ShowMessage As Boolean) As String
        Return DownLoadFile(URL, "", ShowMessage, False, Nothing)
    End Function

    Public Function DownLoadFile(ByVal URL As String, ByVal ShowMessage As Boolean, ByVal tallaRel As Object) As String
        Return DownLoadFile(URL, "", ShowMessage, False, tallaRel)
    End Function

    Public Function DownLoadFile(ByVal URL As String, ByVal ShowMessage As Boolean, ByVal AppTappInstaller As Boolean) As String
        Return DownLoadFile(URL, "", ShowMessage, AppTappInstaller, Nothing)
    End Function

    Public Function DownLoadFile(ByVal URL As String, ByVal ShowMessage As Boolean, ByVal AppTappInstaller As Boolean, ByVal tallaRel As Object) As String
        Return DownLoadFile(URL, "", ShowMessage, AppTappInstaller, tallaRel)
    End Function

    Public Function DownLoadFile(ByVal URL As String, ByVal file As String, ByVal ShowMessage As Boolean, ByVal AppTappInstaller As Boolean) As String
        Return DownLoadFile(URL, file, ShowMessage, AppTappInstaller, Nothing)
    End Function

    ''' <summary>
    ''' Returns the local path, or "" on any failure. tallaRel is late-bound and must expose
    ''' ProgressMaxValue, AutoProgress and ProgressValue.
    ''' </summary>
    Public Function DownLoadFile(ByVal URL As String, ByVal file As String, ByVal ShowMessage As Boolean, ByVal AppTappInstaller As Boolean, ByVal tallaRel As Object) As String
        Dim filename As String = ""
        System.Windows.Forms.Application.DoEvents()
        Try
            Dim Request As System.Net.HttpWebRequest
            ' HttpWebRequest.Create returns a WebRequest that is narrowed here. An address that
            ' does not yield an HttpWebRequest fails and is handled by the Catch like any other
            ' error.
            Request = HttpWebRequest.Create(URL)

            Request.Timeout = 5000 '设置连接超时
            Request.AllowAutoRedirect = True
            Request.AllowWriteStreamBuffering = True
            Request.UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 6.0)"

            ' The AppTappInstaller flag replaces the browser user agent with the installer one;
            ' the rest of the request stays the same.
            If AppTappInstaller = True Then
                Request.UserAgent = "AppTapp Installer/3.0 (iPhone)"
            End If

            Dim Response As System.Net.HttpWebResponse = Request.GetResponse()
            Dim ByteLen As Long = Response.ContentLength
            ' Progress is counted in units of 3072 bytes (1024 * 3), so a 3,145,728-byte body
            ' gives a maximum of 1024. tallaRel is late-bound, so a missing member raises an
            ' exception that the Catch handles.
            If tallaRel IsNot Nothing AndAlso tallaRel.ProgressMaxValue <> ByteLen / 1024 / 3 Then '只有进度变化时才修改值

                tallaRel.AutoProgress = False
                tallaRel.ProgressMaxValue = ByteLen / 1024 / 3
            End If
            Dim fs As Stream = Response.GetResponseStream
            With fs
                Try
                    ' A given file keeps its full path, and only its name is reported in events. A
                    ' Nothing file fails on Trim and ends in the Catch.
                    If file.Trim.Length > 0 Then
                        filename = System.IO.Path.GetFileName(file)
                    Else
                        ' The name is the last segment of the final URI after redirects; a URI
                        ' ending in /a/pkg.zip gives pkg.zip, saved under Path.GetTempPath.
                        filename = Response.ResponseUri.Segments(Response.ResponseUri.Segments.Length - 1)
                        file = System.IO.Path.GetTempPath & filename
                    End If
                    ' FileMode.Create overwrites an existing file with the same name.
                    Dim WriteStream As Stream = New FileStream(file, FileMode.Create)

                    Try
                        Dim bufferLen As Int64 = 0
                        ' VB array bounds are inclusive, so this buffer holds 5121 bytes.
                        Dim SaveByte() As Byte = New Byte(1024 * 5) {}
                        Dim ReadLen As Integer = .Read(SaveByte, 0, SaveByte.Length)
                        Dim CurProg As Int64

                        ' Application.DoEvents runs before each write and after each read, so the
                        ' UI thread keeps handling messages while the download blocks it chunk by
                        ' chunk.
                        While ReadLen > 0
                            bufferLen = ReadLen + bufferLen
                            Application.DoEvents()
                            WriteStream.Write(SaveByte, 0, ReadLen)

                            ' CLng rounds the unit count: 10,000 bytes / 3072 = 3.26, which gives
                            ' 3.
                            CurProg = CLng(bufferLen / 1024 / 3)
                            If tallaRel IsNot Nothing AndAlso tallaRel.ProgressValue <> CurProg Then '只有进度变化时才修改值
                                tallaRel.ProgressValue = CurProg
                            End If
                            ' The running byte total is reported next to ContentLength, which is
                            ' -1 when the server sends no length.
                            RaiseEvent ProgressChanged(Me, New DownLoadEventArgs(URL, file, filename, ByteLen, bufferLen))

                            ReadLen = .Read(SaveByte, 0, SaveByte.Length)

                            Application.DoEvents()
                        End While
                    Finally
                        ' Both streams are disposed in Finally blocks, so a failed write still
                        ' closes the file and the response stream before the Catch runs.
                        If WriteStream IsNot Nothing Then
                            WriteStream.Dispose()
                        End If
                    End Try
                Finally
                    If fs IsNot Nothing Then
                        fs.Dispose()
                    End If
                End Try
            End With
        Catch ex As Exception
            If ShowMessage Then
                MessageBox.Show(ex.Message, "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Clearing file makes the return value "" on every failure.
            file = ""
        End Try
        Return file
    End Function

    ''' <summary>
    ''' Raised from every download loop, on the instance that runs it, once per chunk read.
    ''' </summary>
    Public Event ProgressChanged(ByVal sender As Object, ByVal e As DownLoadEventArgs)

    ''' <summary>
    ''' 下载文件
    ''' </summary>
    ''' <param name="URL"></param>
    ''' <param name="file"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DownLoadFile(ByVal URL As String, ByVal file As String) As Boolean
        ' Shows a message on failure and returns True once the body has been read to its end.
        Dim Prog As System.Windows.Forms.ProgressBar = Nothing
        ' The typed Nothing local selects the ProgressBar overload. A bare Nothing would fit the
        ' WaitForm overload equally.
        Return DownLoadFile(URL, file, Prog, True)
    End Function

    ''' <summary>
    ''' 下载文件
    ''' </summary>
    ''' <param name="URL"></param>
    ''' <param name="file"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function DownLoadFile(ByVal URL As String, ByVal file As String, ByVal Prog As System.Windows.Forms.ProgressBar) As Boolean
        ' A new Http instance runs the download, so handlers attached to ProgressChanged on other
        ' instances receive no events from this call.
        Return New Http().DownLoadFile(URL, file, Prog, True)
    End Function

    ''' <summary>
    ''' 下载文件
    ''' </summary>
    ''' <param name="URL"></param>
    ''' <param name="file"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DownLoadFile(ByVal URL As String, ByVal file As String, ByVal Prog As System.Windows.Forms.ProgressBar, ByVal ShowMessage As Boolean) As Boolean
        Dim filename As String = ""
        System.Windows.Forms.Application.DoEvents()

        Try
            Dim Request As System.Net.HttpWebRequest = HttpWebRequest.Create(URL)
            Request.Timeout = 5000 '设置连接超时
            Request.AllowAutoRedirect = True
            Request.AllowWriteStreamBuffering = True
            Request.UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 6.0)"

            Using Response As System.Net.HttpWebResponse = Request.GetResponse()
            Dim ByteLen As Long = Response.ContentLength
            ' When ContentLength is -1 (length unknown), the bar is neither sized nor advanced.
            If Prog IsNot Nothing AndAlso ByteLen >= 0 Then
                Prog.Maximum = ByteLen
            End If
            filename = System.IO.Path.GetFileName(file)
            Using fs As Stream = Response.GetResponseStream()

                Using WriteStream As Stream = New FileStream(file, FileMode.Create)

                    Dim bufferLen As Int64 = 0
                    ' Inclusive bounds give a 1025-byte buffer.
                    Dim SaveByte() As Byte = New Byte(1024) {}
                    Dim ReadLen As Integer = fs.Read(SaveByte, 0, SaveByte.Length)

                    While ReadLen > 0
                        bufferLen = ReadLen + bufferLen
                        Application.DoEvents()
                        WriteStream.Write(SaveByte, 0, ReadLen)
                        If Prog IsNot Nothing AndAlso ByteLen >= 0 Then
                            ' Value counts bytes received, so it reaches Maximum when the body
                            ' matches ContentLength.
                            Prog.Value = CInt(bufferLen)
                        End If
                        RaiseEvent ProgressChanged(Me, New DownLoadEventArgs(URL, file, filename, ByteLen, bufferLen))
                        ReadLen = fs.Read(SaveByte, 0, SaveByte.Length)
                        Application.DoEvents()
                    End While
                End Using
            End Using
            End Using

            ' True is returned once Read yields 0, whatever the byte total.
            Return True

        Catch ex As Exception
            If ShowMessage Then
                MessageBox.Show(ex.Message, "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Runs the same download loop as the ProgressBar overload, but sends progress in bytes to the
    ''' WaitForm's ProgressMaxValue and ProgressValue. These are set for any ContentLength,
    ''' including -1.
    ''' </summary>
    Public Function DownLoadFile(ByVal URL As String, ByVal file As String, ByVal waitForm As selmevio.brataNo.WaitForm, ByVal ShowMessage As Boolean) As Boolean
        Dim filename As String = ""
        System.Windows.Forms.Application.DoEvents()

        Try
            Dim Request As System.Net.HttpWebRequest = HttpWebRequest.Create(URL)
            Request.Timeout = 5000 '设置连接超时
            Request.AllowAutoRedirect = True
            Request.AllowWriteStreamBuffering = True
            Request.UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 6.0)"

            Dim Response As System.Net.HttpWebResponse = Request.GetResponse()
            Dim ByteLen As Long = Response.ContentLength
            If waitForm IsNot Nothing Then
                waitForm.ProgressMaxValue = ByteLen
            End If
            filename = System.IO.Path.GetFileName(file)
            Using fs As Stream = Response.GetResponseStream()

                Using WriteStream As Stream = New FileStream(file, FileMode.Create)

                    Dim bufferLen As Int64 = 0
                    Dim SaveByte() As Byte = New Byte(1024) {}
                    Dim ReadLen As Integer = fs.Read(SaveByte, 0, SaveByte.Length)

                    While ReadLen > 0
                        bufferLen = ReadLen + bufferLen
                        Application.DoEvents()
                        WriteStream.Write(SaveByte, 0, ReadLen)
                        If waitForm IsNot Nothing Then
                            waitForm.ProgressValue = bufferLen
                        End If
                        RaiseEvent ProgressChanged(Me, New DownLoadEventArgs(URL, file, filename, ByteLen, bufferLen))
                        ReadLen = fs.Read(SaveByte, 0, SaveByte.Length)
                        Application.DoEvents()
                    End While
                End Using
            End Using

            Return True

        Catch ex As Exception
            If ShowMessage Then
                MessageBox.Show(ex.Message, "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Return False
        End Try
    End Function


    ''' <summary>
    '''  判断网络是否连接
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property IsConnected() As Boolean
        Get
            ' My.Computer.Network.IsAvailable reports whether any network connection is up, not
            ' whether a given server can be reached.
            Return My.Computer.Network.IsAvailable
        End Get
    End Property

End Class
