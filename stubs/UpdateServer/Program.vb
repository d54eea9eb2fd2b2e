' A stand-in for the program's update server, for running and testing on this machine.
' Usage: mono UpdateServer.exe PORT CERTIFICATE.pfx
' It listens on 127.0.0.1 only, as an HTTP proxy: a CONNECT, as WebClient sends it for an https
' address when http_proxy points here, goes on in TLS with the certificate, whose host is the update
' server's (build.sh makes it and adds it to Mono's trusted certificates). There it answers GET
' /Update/BasicScreenRecorder/Update.xml with an update file offering version 1.1.0.0. Every other
' request, and any in plain HTTP, gets 404.
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading

Module Program
    Const UpdatePath As String = "/Update/BasicScreenRecorder/Update.xml"

    Const UpdateXml As String =
        "<?xml version=""1.0"" encoding=""utf-8""?>" & vbLf &
        "<Update>" & vbLf &
        "  <version>1.1.0.0</version>" & vbLf &
        "  <Size>12.5 MB</Size>" & vbLf &
        "  <Date>2024-05-01</Date>" & vbLf &
        "  <Link>https://updates.example/Download/BasicScreenRecorder.zip</Link>" & vbLf &
        "  <comment>Faster start and smaller videos.</comment>" & vbLf &
        "</Update>" & vbLf

    Private Certificate As X509Certificate2

    Function Main(args As String()) As Integer
        Dim port As Integer
        If args.Length <> 2 OrElse Not Integer.TryParse(args(0), port) Then
            Console.Error.WriteLine("usage: UpdateServer.exe PORT CERTIFICATE.pfx")
            Return 2
        End If
        Certificate = New X509Certificate2(args(1), "")
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("UpdateServer: listening on 127.0.0.1:" & port)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            ThreadPool.QueueUserWorkItem(Sub(state) Serve(client))
        Loop
    End Function

    Sub Serve(client As TcpClient)
        Try
            Using client
                client.ReceiveTimeout = 10000
                Answer(client.GetStream())
            End Using
        Catch ex As Exception
            Console.Error.WriteLine("UpdateServer: " & ex.Message)
        End Try
    End Sub

    ''' <summary>Reads one request from the stream and answers it; a CONNECT goes on in TLS.</summary>
    Sub Answer(stream As Stream, Optional secure As Boolean = False)
        Dim reader As New StreamReader(stream, Encoding.ASCII)
        Dim requestLine As String = reader.ReadLine()
        If requestLine Is Nothing Then Return
        ' Headers are read up to the blank line and ignored.
        Dim header As String = reader.ReadLine()
        While Not String.IsNullOrEmpty(header)
            header = reader.ReadLine()
        End While

        Dim parts As String() = requestLine.Split(" "c)
        Dim method As String = parts(0)
        Dim target As String = If(parts.Length > 1, parts(1), "")
        If method = "CONNECT" Then
            Dim established As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 200 Connection established" & vbCrLf & vbCrLf)
            stream.Write(established, 0, established.Length)
            Console.WriteLine("UpdateServer: " & requestLine & " -> TLS")
            Using tls As New SslStream(stream)
                tls.AuthenticateAsServer(Certificate)
                Answer(tls, True)
            End Using
            Return
        End If
        Dim query As Integer = target.IndexOf("?"c)
        If query >= 0 Then target = target.Substring(0, query)

        Dim found As Boolean = (method = "GET" OrElse method = "HEAD") AndAlso target = UpdatePath AndAlso secure
        Dim body As Byte() = Encoding.UTF8.GetBytes(If(found, UpdateXml, "Not found" & vbLf))
        Dim head As String =
            "HTTP/1.1 " & If(found, "200 OK", "404 Not Found") & vbCrLf &
            "Content-Type: " & If(found, "text/xml; charset=utf-8", "text/plain") & vbCrLf &
            "Content-Length: " & body.Length & vbCrLf &
            "Connection: close" & vbCrLf & vbCrLf
        Dim headBytes As Byte() = Encoding.ASCII.GetBytes(head)
        stream.Write(headBytes, 0, headBytes.Length)
        If method <> "HEAD" Then stream.Write(body, 0, body.Length)
        Console.WriteLine("UpdateServer: " & requestLine & " -> " & If(found, "200", "404"))
    End Sub
End Module
