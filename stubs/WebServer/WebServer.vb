''' <summary>
''' Stand-in for the web: an HTTP server on 127.0.0.1 that answers GET with the files of a folder,
''' by host and path (FOLDER/host/path, index.html for a folder), and 404 where there is no file.
''' It takes the absolute form of a proxy request and the origin form with a Host header. Given a
''' user and a password it acts as a proxy that asks for them with Basic authentication (407).
''' Run: mono WebServer.exe PORT FOLDER [USER PASSWORD]; port 0 takes a free one, which it prints.
''' </summary>
Public Class WebServer

    Private ReadOnly Folder As String
    Private ReadOnly Credentials As String
    Private ReadOnly Listener As Net.Sockets.TcpListener

    Public Sub New(ByVal Folder As String, ByVal Port As Integer, Optional ByVal User As String = Nothing, Optional ByVal Password As String = Nothing)
        Me.Folder = Folder
        If User IsNot Nothing Then Credentials = "Basic " & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(User & ":" & Password))
        Listener = New Net.Sockets.TcpListener(Net.IPAddress.Loopback, Port)
        Listener.Start()
        Dim Worker As New Threading.Thread(AddressOf Serve)
        Worker.IsBackground = True
        Worker.Start()
    End Sub

    Public ReadOnly Property Port() As Integer
        Get
            Return CType(Listener.LocalEndpoint, Net.IPEndPoint).Port
        End Get
    End Property

    Public Shared Sub Main(ByVal Args() As String)
        Dim Server As WebServer
        If Args.Length >= 4 Then
            Server = New WebServer(Args(1), CInt(Args(0)), Args(2), Args(3))
        Else
            Server = New WebServer(Args(1), CInt(Args(0)))
        End If
        Console.WriteLine("Listening on 127.0.0.1:" & Server.Port)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    Private Sub Serve()
        Do
            Using Client As Net.Sockets.TcpClient = Listener.AcceptTcpClient()
                Try
                    Answer(Client.GetStream())
                Catch e As IO.IOException
                End Try
            End Using
        Loop
    End Sub

    Private Sub Answer(ByVal Stream As IO.Stream)
        Dim Reader As New IO.StreamReader(Stream, Text.Encoding.ASCII)
        Dim Target As String = Reader.ReadLine().Split(" "c)(1)
        Dim Host As String = String.Empty
        Dim Authorization As String = String.Empty
        Dim Line As String = Reader.ReadLine()

        Do While Line <> String.Empty
            Dim Colon As Integer = Line.IndexOf(":"c)
            Select Case Line.Substring(0, Colon).Trim().ToLower()
                Case "host"
                    Host = Line.Substring(Colon + 1).Trim()
                Case "proxy-authorization"
                    Authorization = Line.Substring(Colon + 1).Trim()
            End Select
            Line = Reader.ReadLine()
        Loop

        If Credentials IsNot Nothing AndAlso Authorization <> Credentials Then
            Send(Stream, "407 Proxy Authentication Required", "Proxy-Authenticate: Basic realm=""web""" & vbCrLf, New Byte() {})
            Return
        End If

        If Not Target.StartsWith("http://") Then Target = "http://" & Host & Target
        Dim Address As New Uri(Target)
        Dim File As String = IO.Path.Combine(Folder, Address.Host & Uri.UnescapeDataString(Address.AbsolutePath))
        If File.EndsWith("/") Then File = File & "index.html"

        If IO.File.Exists(File) Then
            Send(Stream, "200 OK", String.Empty, IO.File.ReadAllBytes(File))
        Else
            Send(Stream, "404 Not Found", String.Empty, Text.Encoding.ASCII.GetBytes("Not found"))
        End If
    End Sub

    Private Sub Send(ByVal Stream As IO.Stream, ByVal Status As String, ByVal Headers As String, ByVal Body As Byte())
        Dim Head As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.1 " & Status & vbCrLf & Headers & "Content-Length: " & Body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        Stream.Write(Head, 0, Head.Length)
        Stream.Write(Body, 0, Body.Length)
    End Sub

End Class
