Imports System.Net

''' <summary>A small HTTP server on 127.0.0.1 serving the given files (path -> bytes); any other path is 404.</summary>
Public Class TestServer
    Implements IDisposable
    Private ReadOnly _listener As New HttpListener
    Public ReadOnly Url As String

    Public Sub New(files As Dictionary(Of String, Byte()))
        ' Binding port 0 makes the OS pick a free port; the probe is stopped at once so
        ' HttpListener can claim that port.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Url = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        ' HttpListener only accepts prefixes ending in a slash.
        _listener.Prefixes.Add(Url & "/")
        _listener.Start()
        Dim t As New Threading.Thread(
            Sub()
                Try
                    Do
                        ' GetContext blocks until a request comes; once Dispose closes the
                        ' listener it throws, the empty Catch swallows that and the thread ends.
                        Dim ctx = _listener.GetContext()
                        Dim data As Byte() = Nothing
                        ' Keys are matched against the path alone, so a file must be registered as
                        ' "/f.bin", not as a full URL.
                        If files.TryGetValue(ctx.Request.Url.AbsolutePath, data) Then
                            ' Setting the length lets the client's ContentLength report the real
                            ' size, which the download test checks as exactly one value of 100000.
                            ctx.Response.ContentLength64 = data.Length
                            ctx.Response.OutputStream.Write(data, 0, data.Length)
                        Else
                            ctx.Response.StatusCode = 404
                        End If
                        ctx.Response.Close()
                    Loop
                Catch
                End Try
            End Sub)
        t.IsBackground = True
        t.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _listener.Close()
    End Sub
End Class

Public Class DownloaderTests
    <Fact>
    Public Sub DownloadReportsSizeProgressAndCompletion()
        Dim data(99999) As Byte
        data(99999) = 7
        Dim sizes As New List(Of Long), progress As New List(Of Long), completedWithLength As Long = -1
        Dim savePath = Path.GetTempFileName()
        Using server As New TestServer(New Dictionary(Of String, Byte()) From {{"/f.bin", data}})
            Dim d As New WebFileDownloader
            AddHandler d.FileDownloadSizeObtained, Sub(s) sizes.Add(s)
            AddHandler d.AmountDownloadedChanged, Sub(p) progress.Add(p)
            ' Reading the file inside the completion handler checks that the download is fully
            ' written and closed before the event fires.
            AddHandler d.FileDownloadComplete, Sub() completedWithLength = File.ReadAllBytes(savePath).Length
            d.DownloadFileWithProgress(server.Url & "/f.bin", savePath)
        End Using
        Assert.Equal({100000L}, sizes)
        Assert.True(progress.Count > 0 AndAlso progress.Last() = 100000)
        ' Pairs each total with the next, so reported totals must rise strictly from chunk to
        ' chunk.
        Assert.True(progress.Zip(progress.Skip(1), Function(a, b) a < b).All(Function(x) x))
        Assert.Equal(100000L, completedWithLength)
        Assert.Equal(data, File.ReadAllBytes(savePath))
        File.Delete(savePath)
    End Sub

    <Fact>
    Public Sub FormatFileSizeUsesBytesKilobytesAndMegabytes()
        Assert.Equal("500 bytes", WebFileDownloader.FormatFileSize(500))
        Assert.Equal("1.50 KB", WebFileDownloader.FormatFileSize(1536))
        ' 5L * 1048576 is 5,242,880, which divides back to exactly 5, shown as 5.00 MB.
        Assert.Equal("5.00 MB", WebFileDownloader.FormatFileSize(5L * 1048576))
    End Sub
End Class
