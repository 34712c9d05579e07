' Stand-in for the vendor's web site, which can't be had here: a small HTTP server on 127.0.0.1.
' The program reaches it through http_proxy, so requests arrive with the absolute URL in the
' request line. It serves /dateonly.html, a page whose body is the current date and time, read
' from the clock at each request in the form "Tue Dec 15 22:23:15 +00 2026". Every other
' path, the licence files among them, answers 404: a licence lookup is always refused.
' Usage: mono VendorSite.exe PORT
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module VendorSite

    Sub Main(args As String())
        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Console.WriteLine("vendor site stand-in on 127.0.0.1:" & args(0))
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Answer(client.GetStream())
            End Using
        Loop
    End Sub

    Private Function DatePage() As String
        Dim now As DateTime = DateTime.Now
        Return "<html><body>" & now.ToString("ddd MMM d HH:mm:ss zz ", CultureInfo.InvariantCulture) & now.Year & "</body></html>"
    End Function

    Private Sub Answer(stream As NetworkStream)
        Dim reader As New StreamReader(stream, Encoding.ASCII)
        Dim requestLine As String = reader.ReadLine()
        If requestLine Is Nothing Then Exit Sub
        Do While reader.ReadLine() <> ""
        Loop
        Dim target As String = requestLine.Split(" "c)(1)
        Dim path As String = If(target.StartsWith("/"), target, New Uri(target).AbsolutePath)
        Dim status As String = "404 Not Found"
        Dim body As String = "<html><body>Not found</body></html>"
        If path = "/dateonly.html" Then
            status = "200 OK"
            body = DatePage()
        End If
        Console.WriteLine(requestLine & " -> " & status)
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(body)
        Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: text/html" & vbCrLf &
            "Content-Length: " & bytes.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(bytes, 0, bytes.Length)
    End Sub

End Module
