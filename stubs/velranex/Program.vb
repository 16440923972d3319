' Stand-in for the VELRANEX server that BravaZo's frmLogin connects to on TCP 2288. It listens on
' 127.0.0.1 (port from the first argument, default 2288), takes any number of clients, and prints
' every STX (chr 2) ... ETX (chr 3) framed message it receives. It approves nothing and sends nothing.
Module Program
    Private ReadOnly outLock As New Object

    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 2288)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Print("listening on 127.0.0.1:" & port)
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Serve(client)) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub

    Private Sub Serve(client As TcpClient)
        Dim who = client.Client.RemoteEndPoint.ToString()
        Print(who & " connected")
        Dim decoder = Encoding.UTF8.GetDecoder()
        Dim bytes(4095) As Byte, chars(4096) As Char
        Dim frame As StringBuilder = Nothing
        Try
            Using stream = client.GetStream()
                Do
                    Dim n = stream.Read(bytes, 0, bytes.Length)
                    If n <= 0 Then Exit Do
                    Dim c = decoder.GetChars(bytes, 0, n, chars, 0)
                    For i = 0 To c - 1
                        If chars(i) = ChrW(2) Then
                            frame = New StringBuilder()
                        ElseIf chars(i) = ChrW(3) AndAlso frame IsNot Nothing Then
                            Print(who & " " & frame.ToString())
                            frame = Nothing
                        ElseIf frame IsNot Nothing Then
                            frame.Append(chars(i))
                        End If
                    Next
                Loop
            End Using
        Catch ex As Exception
            Print(who & " error: " & ex.Message)
        End Try
        client.Close()
        Print(who & " disconnected")
    End Sub

    Private Sub Print(line As String)
        SyncLock outLock
            Console.Out.WriteLine(line)
            Console.Out.Flush()
        End SyncLock
    End Sub
End Module
