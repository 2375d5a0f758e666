' Stand-in for the web servers DendroTools reaches (its update site and the page the settings
' program opens to test the connection), which cannot be reached here.  It listens on 127.0.0.1
' for requests proxied to it (the start sets http_proxy to it) and answers each with the file
' <folder>/<host>/<path> (index.html for a folder), or 404.
' Usage: WebServer.exe <folder> <port>
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module WebServer

    Sub Main(ByVal args As String())
        Dim Listener As New TcpListener(IPAddress.Loopback, CInt(args(1)))
        Listener.Start()
        Do
            Using Client As TcpClient = Listener.AcceptTcpClient(), Stream As NetworkStream = Client.GetStream()
                Dim Reader As New StreamReader(Stream, Encoding.ASCII)
                Dim Target As String = Reader.ReadLine().Split(" "c)(1)
                Dim Host As String = ""
                Dim Header As String = Reader.ReadLine()
                Do While Not String.IsNullOrEmpty(Header)
                    If Header.StartsWith("Host:", StringComparison.OrdinalIgnoreCase) Then Host = Header.Substring(5).Trim().Split(":"c)(0)
                    Header = Reader.ReadLine()
                Loop
                If Target.StartsWith("http://") Then
                    Dim Address As New Uri(Target)
                    Host = Address.Host
                    Target = Address.AbsolutePath
                End If
                If Target.EndsWith("/") Then Target &= "index.html"
                Dim FilePath As String = Path.Combine(args(0), Host, Uri.UnescapeDataString(Target).TrimStart("/"c))
                Dim Body As Byte() = If(File.Exists(FilePath), File.ReadAllBytes(FilePath), Encoding.ASCII.GetBytes("Not found"))
                Dim Status As String = If(File.Exists(FilePath), "200 OK", "404 Not Found")
                Dim Head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.0 " & Status & vbCrLf & "Content-Length: " & Body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                Stream.Write(Head, 0, Head.Length)
                Stream.Write(Body, 0, Body.Length)
            End Using
        Loop
    End Sub

End Module
