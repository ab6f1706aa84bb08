Imports System.Net
Imports System.Threading

' The program's own classes that were missing: the data-file cipher and the update download.
Public Class OwnClassesTests

    <Fact>
    Public Sub Simple3DesReadsBackWhatItWroteAndAnEmptyFieldAsEmpty()
        ' The field mixes spaces, a hyphen, non-ASCII letters and a currency sign, so the round
        ' trip covers characters beyond ASCII.
        Dim field As String = "ELDELIN - Cool Grayý20ÿ₹"
        Dim stored As String = New Module9.Simple3Des("147852").EncryptData(field)
        ' Indicator files are split on commas before each field is decrypted, so a stored field
        ' must hold none.
        Assert.DoesNotContain(",", stored)
        Assert.Equal(field, New Module9.Simple3Des("147852").DecryptData(stored))
        ' An empty stored field decrypts to an empty string rather than failing.
        Assert.Equal("", New Module9.Simple3Des("147852").DecryptData(""))
    End Sub

    ' Serves Files by path on 127.0.0.1 (any other path is 404) until the listener is stopped.
    Private Shared Function Serve(ByVal Files As Dictionary(Of String, Byte())) As HttpListener
        Dim listener As New HttpListener
        ' The port was free when FreePort probed it; the trailing "/" ends the base URL that the
        ' tests append their paths to.
        listener.Prefixes.Add("http://127.0.0.1:" & FreshInstall.FreePort() & "/")
        listener.Start()
        Dim worker As New Thread(
            Sub()
                Try
                    Do
                        ' GetContext blocks until a request comes; once the listener is stopped it
                        ' throws, and the empty Catch ends the loop and the thread.
                        Dim ctx As HttpListenerContext = listener.GetContext()
                        Dim body() As Byte = Nothing
                        If Files.TryGetValue(ctx.Request.Url.AbsolutePath, body) Then
                            ' The length is set before the body is written, so the response goes
                            ' out with a known size rather than chunked.
                            ctx.Response.ContentLength64 = body.Length
                            ctx.Response.OutputStream.Write(body, 0, body.Length)
                        Else
                            ctx.Response.StatusCode = 404
                        End If
                        ' Closing the response sends it and frees the context before the next
                        ' request is awaited.
                        ctx.Response.Close()
                    Loop
                Catch ex As Exception
                End Try
            End Sub)
        ' A background thread cannot keep the test process alive if the listener is never stopped.
        worker.IsBackground = True
        worker.Start()
        Return listener
    End Function

    Private Shared Function Download(ByVal Url As String, ByVal LocalFile As String, ByVal BytesLeft As List(Of Long)) As Boolean
        Dim d As New cDownload("", Path.GetTempPath, "", 80, "", "", True)
        d.OverwriteIfFilesExist = True
        ' Only the bytes-left figure of each progress event is kept, in the order the events come.
        AddHandler d.DownloadProgress, Sub(lngMin, lngMax, lngValue, lngBytesLeft, dblBytesPerSecond, dblSecondsLeft) BytesLeft.Add(lngBytesLeft)
        Return d.DownloadFile(LocalFile, Url, True, 100000, 0, "", "")
    End Function

    <Fact>
    Public Sub DownloadWritesTheFileAndReportsProgressToTheEnd()
        Dim setup(99999) As Byte
        ' Seed 7 makes the 100000 bytes the same on every run.
        Call New Random(7).NextBytes(setup)
        Dim server As HttpListener = Serve(New Dictionary(Of String, Byte()) From {{"/download/VelriVia_Pro_setup.exe", setup}})
        Dim target As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString & ".exe")
        Try
            Dim bytesLeft As New List(Of Long)
            ' The prefix already ends in "/", so the path is appended without one.
            Assert.True(Download(server.Prefixes.First & "download/VelriVia_Pro_setup.exe", target, bytesLeft))
            Assert.Equal(setup, File.ReadAllBytes(target))
            Assert.NotEmpty(bytesLeft)
            Assert.Equal(0L, bytesLeft.Last)
        Finally
            server.Stop()
            File.Delete(target)
        End Try
    End Sub

    <Fact>
    Public Sub DownloadFailsOnAMissingFileAndStaysSilentOnASmallOne()
        ' A 5000-byte file of zeros, right at the size the comment below gives as the silent
        ' limit.
        Dim server As HttpListener = Serve(New Dictionary(Of String, Byte()) From {{"/small", New Byte(4999) {}}})
        Dim target As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString)
        Try
            Dim bytesLeft As New List(Of Long)
            ' The missing path draws the server's 404, and the download reports failure.
            Assert.False(Download(server.Prefixes.First & "missing", target, bytesLeft))
            ' 5000 bytes or less: no progress, where the form's handler would divide by zero.
            Assert.True(Download(server.Prefixes.First & "small", target, bytesLeft))
            Assert.Equal(5000L, New FileInfo(target).Length)
            Assert.Empty(bytesLeft)
        Finally
            server.Stop()
            File.Delete(target)
        End Try
    End Sub

End Class
