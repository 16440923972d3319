''' <summary>
''' Downloads a file over HTTP on the caller's thread, reporting its size, the bytes received so far and the end.
''' </summary>
Public Class WebFileDownloader
    Public Event FileDownloadSizeObtained(ByVal iFileSize As Long)
    Public Event AmountDownloadedChanged(ByVal iNewProgress As Long)
    Public Event FileDownloadComplete()

    ''' <summary>
    ''' Events fire on the calling thread in order: the size once, then the running total after each
    ''' chunk of up to 65,536 bytes, then completion; an existing file at savePath is overwritten.
    ''' </summary>
    Public Sub DownloadFileWithProgress(ByVal url As String, ByVal savePath As String)
        Dim buffer(65535) As Byte
        Dim iRead As Integer
        Dim iTotal As Long = 0
        Using response As Net.WebResponse = Net.WebRequest.Create(url).GetResponse()
            RaiseEvent FileDownloadSizeObtained(response.ContentLength)
            Using input As IO.Stream = response.GetResponseStream(), output As New IO.FileStream(savePath, IO.FileMode.Create)
                Do
                    iRead = input.Read(buffer, 0, buffer.Length)
                    If iRead = 0 Then Exit Do
                    output.Write(buffer, 0, iRead)
                    iTotal += iRead
                    RaiseEvent AmountDownloadedChanged(iTotal)
                Loop
            End Using
        End Using
        ' Raised only after both Using blocks end, so the file is flushed and closed and a handler
        ' can read it whole.
        RaiseEvent FileDownloadComplete()
    End Sub

    ''' <summary>
    ''' Divides as Double and keeps two decimals, so 1536 gives 1.5 and then 1.50 KB; sizes under
    ''' 1024, negatives included, are shown as whole bytes.
    ''' </summary>
    Public Shared Function FormatFileSize(ByVal size As Long) As String
        If size < 1024 Then Return size & " bytes"
        If size < 1048576 Then Return (size / 1024).ToString("0.00") & " KB"
        If size < 1073741824 Then Return (size / 1048576).ToString("0.00") & " MB"
        Return (size / 1073741824).ToString("0.00") & " GB"
    End Function
End Class
