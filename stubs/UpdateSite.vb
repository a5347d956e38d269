' Stand-in for the program's update site, which can't be reached here. It serves the update file
' that UpdateVerif downloads, holding the number given as its argument, on 127.0.0.1 port 8734;
' the program reaches it through http_proxy=http://127.0.0.1:8734. Any other path answers 404.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module UpdateSite
    Private Const UpdateFilePath As String = "/2016/updt/updatMFS2020_Bing_Maps_Window.ini"

    Sub Main(args As String())
        Dim server As New TcpListener(IPAddress.Loopback, 8734)
        server.Start()
        Console.WriteLine("Serving " + args(0) + " on 127.0.0.1:8734")
        Do
            Using client As TcpClient = server.AcceptTcpClient()
                Dim stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                ' Through a proxy the request line holds the full address, else only the path.
                Dim target As String = reader.ReadLine().Split(" "c)(1)
                Do Until String.IsNullOrEmpty(reader.ReadLine())
                Loop
                Dim found As Boolean = New Uri(New Uri("http://127.0.0.1/"), target).AbsolutePath = UpdateFilePath
                Dim body As Byte() = Encoding.ASCII.GetBytes(If(found, args(0), "Not found"))
                Dim head As String = If(found, "200 OK", "404 Not Found")
                Dim header As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " + head + vbCrLf + "Content-Length: " & body.Length & vbCrLf + "Connection: close" + vbCrLf + vbCrLf)
                stream.Write(header, 0, header.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub
End Module
