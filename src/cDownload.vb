Imports System.IO
Imports System.Net

''' <summary>
''' Downloads a file over HTTP into a local file and reports its progress. A proxy is used when
''' the constructor names one; a relative local file name is taken in the local folder.
''' </summary>
Public Class cDownload

    ''' <summary>Not raised while the total size is unknown or 5000 bytes or less.</summary>
    Public Event DownloadProgress(ByVal lngMin As Long, ByVal lngMax As Long, ByVal lngValue As Long, ByVal lngBytesLeft As Long, _
        ByVal dblBytesPerSecond As Double, ByVal dblSecondsLeft As Double)

    Public OverwriteIfFilesExist As Boolean = False

    Private ReadOnly LocalFolder As String
    Private ReadOnly Proxy As WebProxy = Nothing

    Public Sub New(ByVal ProxyServer As String, ByVal LocalFolder As String, ByVal ProxyBypassList As String, ByVal ProxyPort As Integer, _
        ByVal ProxyUserName As String, ByVal ProxyPassword As String, ByVal BypassProxyOnLocal As Boolean)
        Me.LocalFolder = LocalFolder
        If ProxyServer <> "" Then
            Proxy = New WebProxy(ProxyServer, ProxyPort)
            Proxy.BypassProxyOnLocal = BypassProxyOnLocal
            If ProxyBypassList <> "" Then Proxy.BypassList = Split(ProxyBypassList, ";")
            If ProxyUserName <> "" Then Proxy.Credentials = New NetworkCredential(ProxyUserName, ProxyPassword)
        End If
    End Sub

    ''' <summary>
    ''' Returns True once the whole file is written; False when it exists and may not be
    ''' overwritten, or when the request or the transfer fails within Retries further tries.
    ''' </summary>
    Public Function DownloadFile(ByVal LocalFile As String, ByVal Url As String, ByVal RaiseProgress As Boolean, ByVal TimeoutMilliseconds As Integer, _
        ByVal Retries As Integer, ByVal UserName As String, ByVal Password As String) As Boolean
        LocalFile = Path.Combine(LocalFolder, LocalFile)
        If File.Exists(LocalFile) AndAlso Not OverwriteIfFilesExist Then Return False
        For attempt As Integer = 0 To Retries
            Try
                Dim request As WebRequest = WebRequest.Create(Url)
                request.Timeout = TimeoutMilliseconds
                If Proxy IsNot Nothing Then request.Proxy = Proxy
                If UserName <> "" Then request.Credentials = New NetworkCredential(UserName, Password)
                Using response As WebResponse = request.GetResponse(), source As Stream = response.GetResponseStream(), _
                    target As New FileStream(LocalFile, FileMode.Create, FileAccess.Write)
                    Dim total As Long = response.ContentLength
                    Dim done As Long = 0
                    Dim buffer(8191) As Byte
                    Dim started As Date = Now
                    Dim count As Integer = source.Read(buffer, 0, buffer.Length)
                    Do While count > 0
                        target.Write(buffer, 0, count)
                        done += count
                        If RaiseProgress AndAlso total > 5000 Then
                            Dim bytesPerSecond As Double = done / Math.Max((Now - started).TotalSeconds, 0.001)
                            RaiseEvent DownloadProgress(0, total, done, total - done, bytesPerSecond, (total - done) / bytesPerSecond)
                        End If
                        count = source.Read(buffer, 0, buffer.Length)
                    Loop
                    If total < 0 OrElse done = total Then Return True
                End Using
            Catch ex As WebException
            Catch ex As IOException
            End Try
        Next
        Return False
    End Function

End Class
