' Stand-in for the licence and trial servers that the program names (license-server.example,
' trial-server.example), which can't be reached here (not the real servers). It listens on
' 127.0.0.1:18080 as the HTTP proxy that the program's web requests go through (http_proxy), and
' always refuses: the licence key file comes back empty, which no key matches, and every other
' request, such as the trial start's date request, gets 403 Forbidden.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module LicenseServer

    Private Const Port As Integer = 18080
    Private Const KeyFile As String = "http://license-server.example/license/ProCarePlanNeo.key"

    Sub Main()
        Dim listener As New TcpListener(IPAddress.Loopback, Port)
        listener.Start()
        Console.WriteLine("LicenseServer: refusing every licence and trial on 127.0.0.1:" & Port)
        Do
            Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                ' The request line names the whole URL, as a proxy is asked: GET http://host/path HTTP/1.1
                Dim request As String() = (If(reader.ReadLine(), String.Empty) & "  ").Split(" "c)
                Do While Not String.IsNullOrEmpty(reader.ReadLine())
                Loop
                Dim status As String = If(request(0) = "GET" AndAlso request(1) = KeyFile, "200 OK", "403 Forbidden")
                Dim response As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: 0" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(response, 0, response.Length)
                Console.WriteLine(status & " " & request(0) & " " & request(1))
            End Using
        Loop
    End Sub

End Module
