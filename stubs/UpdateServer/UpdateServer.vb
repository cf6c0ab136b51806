' Stand-in for the CymeVel update server http://updates.example/ (VerTxtFile / UpdateTxtFile in
' src/PM_Main.Fields.vb, used by src/PM_Main.MenuButtons.vb UpdateForm_Button1_Click and BackgroundWorker1_DoWork).
'
' Usage:  mono UpdateServer.exe [port]      (port defaults to 8931; 0 picks a free port)
'
' Listens on 127.0.0.1 only and answers plain HTTP/1.1 GET and HEAD requests, whether sent to it as a
' proxy (absolute URL, e.g. "GET http://updates.example/version.txt", which is what the Updates tab
' sends once its proxy fields name 127.0.0.1 and the port) or directly ("GET /version.txt").
' The answer depends only on the last path segment (case-insensitive):
'   version.txt        -> the bytes of version.txt beside this program
'   updatefile.txt     -> "http://127.0.0.1:<port>/CymeVel_Setup.exe" (the port it listens on), so the
'                         installer download, which the application makes without the proxy, comes back here
'   CymeVel_Setup.exe  -> the bytes of CymeVel_Setup.exe beside this program (the installer stand-in)
'   anything else      -> 404
' Every response has Content-Length and "Connection: close". Each request is logged on stdout.
' It runs until it is killed (Ctrl+C / SIGTERM); it does not read stdin.
'
' It is written on a TcpListener rather than HttpListener: Mono's HttpListener only hands over a proxy
' request (whose Host is updates.example) to a wildcard prefix "http://*:port/", which listens on all
' interfaces, not on 127.0.0.1 only.
Option Strict On
Option Explicit On

Imports System
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Module Program

    Private Const DefaultPort As Integer = 8931
    Private Const MaxHeadBytes As Integer = 65536
    Private ReadOnly LogLock As New Object()
    Private Port As Integer

    Public Function Main(args As String()) As Integer
        Dim requested As Integer = DefaultPort
        If args.Length > 0 Then
            If Not Integer.TryParse(args(0), requested) OrElse requested < 0 OrElse requested > 65535 Then
                Console.Error.WriteLine("Usage: UpdateServer.exe [port]   (default " & DefaultPort & ", 0 = any free port)")
                Return 2
            End If
        End If

        Dim listener As New TcpListener(IPAddress.Loopback, requested)
        Try
            listener.Start()
        Catch ex As SocketException
            Console.Error.WriteLine("UpdateServer: cannot listen on 127.0.0.1:" & requested & ": " & ex.Message)
            Return 1
        End Try
        Port = DirectCast(listener.LocalEndpoint, IPEndPoint).Port

        For Each name As String In New String() {"version.txt", "CymeVel_Setup.exe"}
            If Not File.Exists(BesideMe(name)) Then
                Console.Error.WriteLine("UpdateServer: warning: " & BesideMe(name) & " is missing; it will be answered with 404")
            End If
        Next
        Console.WriteLine("UpdateServer listening on http://127.0.0.1:" & Port & "/ (use it as the proxy 127.0.0.1:" & Port & ")")
        Console.Out.Flush()

        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            ThreadPool.QueueUserWorkItem(AddressOf Serve, client)
        Loop
    End Function

    Private Function BesideMe(name As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name)
    End Function

    Private Sub Log(text As String)
        SyncLock LogLock
            Console.WriteLine(DateTime.Now.ToString("HH:mm:ss.fff") & " " & text)
            Console.Out.Flush()
        End SyncLock
    End Sub

    Private Sub Serve(state As Object)
        Dim client As TcpClient = DirectCast(state, TcpClient)
        Try
            client.ReceiveTimeout = 15000
            client.SendTimeout = 15000
            Using stream As NetworkStream = client.GetStream()
                Dim head As String = ReadHead(stream)
                If head Is Nothing Then Return
                Dim requestLine As String = head.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)(0)
                Dim parts As String() = requestLine.Split(" "c)
                If parts.Length <> 3 OrElse Not parts(2).StartsWith("HTTP/", StringComparison.Ordinal) Then
                    Respond(stream, requestLine, 400, "Bad Request", "text/plain", Encoding.ASCII.GetBytes("Bad request" & vbCrLf), True)
                    Return
                End If
                Dim method As String = parts(0)
                Dim isHead As Boolean = (method = "HEAD")
                If method <> "GET" AndAlso Not isHead Then
                    Respond(stream, requestLine, 405, "Method Not Allowed", "text/plain", Encoding.ASCII.GetBytes("Only GET and HEAD" & vbCrLf), False)
                    Return
                End If

                Dim name As String = LastSegment(parts(1))
                If String.Equals(name, "version.txt", StringComparison.OrdinalIgnoreCase) Then
                    SendFile(stream, requestLine, BesideMe("version.txt"), "text/plain", isHead)
                ElseIf String.Equals(name, "updatefile.txt", StringComparison.OrdinalIgnoreCase) Then
                    Dim body As String = "http://127.0.0.1:" & Port & "/CymeVel_Setup.exe" & vbCrLf
                    Respond(stream, requestLine, 200, "OK", "text/plain", Encoding.ASCII.GetBytes(body), isHead)
                ElseIf String.Equals(name, "CymeVel_Setup.exe", StringComparison.OrdinalIgnoreCase) Then
                    SendFile(stream, requestLine, BesideMe("CymeVel_Setup.exe"), "application/octet-stream", isHead)
                Else
                    Respond(stream, requestLine, 404, "Not Found", "text/plain", Encoding.ASCII.GetBytes("Not found" & vbCrLf), isHead)
                End If
            End Using
        Catch ex As Exception
            Log("error: " & ex.GetType().Name & ": " & ex.Message)
        Finally
            client.Close()
        End Try
    End Sub

    ' Reads the request line and headers (up to the blank line). Nothing if the client sent nothing.
    Private Function ReadHead(stream As NetworkStream) As String
        Dim buffer As New MemoryStream()
        Dim one(0) As Byte
        Dim last4 As Integer = 0
        Do
            Dim n As Integer = stream.Read(one, 0, 1)
            If n = 0 Then Exit Do
            buffer.WriteByte(one(0))
            last4 = ((last4 << 8) Or one(0)) And &HFFFFFFFF
            If (last4 = &HD0A0D0A) OrElse ((last4 And &HFFFF) = &HA0A) Then Exit Do
            If buffer.Length >= MaxHeadBytes Then Exit Do
        Loop
        If buffer.Length = 0 Then Return Nothing
        Return Encoding.ASCII.GetString(buffer.ToArray())
    End Function

    ' "http://updates.example/a/version.txt?x=1" or "/version.txt" -> "version.txt"
    Private Function LastSegment(target As String) As String
        Dim p As String = target
        Dim cut As Integer = p.IndexOfAny(New Char() {"?"c, "#"c})
        If cut >= 0 Then p = p.Substring(0, cut)
        Dim scheme As Integer = p.IndexOf("://", StringComparison.Ordinal)
        If scheme >= 0 Then
            Dim slash As Integer = p.IndexOf("/"c, scheme + 3)
            p = If(slash >= 0, p.Substring(slash), "/")
        End If
        Return Uri.UnescapeDataString(p.Substring(p.LastIndexOf("/"c) + 1))
    End Function

    Private Sub SendFile(stream As NetworkStream, requestLine As String, filePath As String, contentType As String, headOnly As Boolean)
        If File.Exists(filePath) Then
            Respond(stream, requestLine, 200, "OK", contentType, File.ReadAllBytes(filePath), headOnly)
        Else
            Respond(stream, requestLine, 404, "Not Found", "text/plain", Encoding.ASCII.GetBytes("Missing on the server: " & Path.GetFileName(filePath) & vbCrLf), headOnly)
        End If
    End Sub

    Private Sub Respond(stream As NetworkStream, requestLine As String, status As Integer, reason As String, contentType As String, body As Byte(), headOnly As Boolean)
        Dim header As String =
            "HTTP/1.1 " & status & " " & reason & vbCrLf &
            "Content-Type: " & contentType & vbCrLf &
            "Content-Length: " & body.Length & vbCrLf &
            "Connection: close" & vbCrLf &
            "Server: CymeVel-UpdateServer-stub" & vbCrLf &
            vbCrLf
        Dim headerBytes As Byte() = Encoding.ASCII.GetBytes(header)
        stream.Write(headerBytes, 0, headerBytes.Length)
        If Not headOnly Then stream.Write(body, 0, body.Length)
        stream.Flush()
        Log(requestLine & " -> " & status & " (" & body.Length & " bytes)")
    End Sub

End Module
