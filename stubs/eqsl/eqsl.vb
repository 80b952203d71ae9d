' Stand-in for eQSL's web server, which can't be had here: it serves the small made-up
' AGMemberListDated.txt beside it over HTTP on this machine, at the path CheckCall downloads it
' from and no other. Start it with a port (default 8080) and point CheckCall at it with
' http_proxy=http://127.0.0.1:PORT; it takes the request as a proxy gets it (a full URL) or as a
' server gets it (a path).
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module eqsl
    Const ListPath As String = "/qslcard/DownloadedFiles/AGMemberListDated.txt"

    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8080)
        Dim list = File.ReadAllBytes(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AGMemberListDated.txt"))
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("serving http://www.eqsl.cc" & ListPath & " on 127.0.0.1:" & port)
        Do
            Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                Dim request = reader.ReadLine()
                Do While Not String.IsNullOrEmpty(reader.ReadLine())
                Loop
                Dim words = If(request, "").Split(" "c)
                Dim target = If(words.Length > 1, words(1), "")
                If target.StartsWith("http://") Then target = New Uri(target).AbsolutePath
                Console.WriteLine(request)
                Dim found = words(0) = "GET" AndAlso target = ListPath
                Dim body = If(found, list, Encoding.ASCII.GetBytes("Not found" & vbCrLf))
                Dim head = Encoding.ASCII.GetBytes(If(found, "HTTP/1.1 200 OK", "HTTP/1.1 404 Not Found") & vbCrLf &
                    "Content-Type: text/plain" & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub
End Module
