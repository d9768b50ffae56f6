'Stand-in for the update server that Help > Check For Updates asks (not the real one, which can't be had here).
'Listens on 127.0.0.1 at the port given first and answers each GET with the file at its path
'below the folder given second, or 404 where there is none. Point the program at it with http_proxy.
Public Module UpdateServer

    Sub Main(args() As String)
        Dim Listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        Listener.Start()
        Serve(Listener, args(1))
    End Sub

    'Answer requests until the listener is stopped
    Public Sub Serve(Listener As TcpListener, Folder As String)
        Do
            Using Client As TcpClient = Listener.AcceptTcpClient, Stream As IO.Stream = Client.GetStream
                Dim Reader As New IO.StreamReader(Stream)

                'Request line "GET <url> HTTP/1.1": the url is whole when it comes through a proxy
                Dim Url As New Uri(New Uri("http://127.0.0.1/"), Reader.ReadLine.Split(" "c)(1))
                Do While Reader.ReadLine <> ""
                Loop

                Dim FileName As String = IO.Path.Combine(Folder, Url.LocalPath.TrimStart("/"c))
                Dim Status As String = "404 Not Found"
                Dim Body() As Byte = {}
                If IO.File.Exists(FileName) Then
                    Status = "200 OK"
                    Body = IO.File.ReadAllBytes(FileName)
                End If

                Dim Head() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.1 " & Status & vbCrLf & "Content-Length: " & Body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                Stream.Write(Head, 0, Head.Length)
                Stream.Write(Body, 0, Body.Length)
            End Using
        Loop
    End Sub

End Module
