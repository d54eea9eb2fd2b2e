' A stand-in for the program's update server, for running and testing on this machine.
' Usage: mono UpdateServer.exe PORT
' It listens on 127.0.0.1 only and answers GET /Update/BasicScreenRecorder/Update.xml with an update
' file offering version 1.1.0.0, also when asked as an HTTP proxy (absolute address in the request
' line, as WebClient sends it when http_proxy points here). Every other request gets 404.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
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
        "  <Link>http://updates.example/Download/BasicScreenRecorder.zip</Link>" & vbLf &
        "  <comment>Faster start and smaller videos.</comment>" & vbLf &
        "</Update>" & vbLf

    Function Main(args As String()) As Integer
        Dim port As Integer
        If args.Length <> 1 OrElse Not Integer.TryParse(args(0), port) Then
            Console.Error.WriteLine("usage: UpdateServer.exe PORT")
            Return 2
        End If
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
                Dim stream As NetworkStream = client.GetStream()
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
                Dim absolute As Uri = Nothing
                If Uri.TryCreate(target, UriKind.Absolute, absolute) AndAlso
                   (absolute.Scheme = Uri.UriSchemeHttp OrElse absolute.Scheme = Uri.UriSchemeHttps) Then
                    target = absolute.AbsolutePath
                End If
                Dim query As Integer = target.IndexOf("?"c)
                If query >= 0 Then target = target.Substring(0, query)

                Dim found As Boolean = (method = "GET" OrElse method = "HEAD") AndAlso target = UpdatePath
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
            End Using
        Catch ex As Exception
            Console.Error.WriteLine("UpdateServer: " & ex.Message)
        End Try
    End Sub
End Module
