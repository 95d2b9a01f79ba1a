' Stand-in for the vendor's web server, which can't be had here: trylogin.php and
' olletestdownload.php, answered from emails.txt (one registered e-mail a line) and tests.txt (one
' test record a line) in its folder. It listens on 127.0.0.1 only, on the port given, and the
' program reaches it as its HTTP proxy, so it answers whatever host a request names.
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Net.Sockets

Public Module VendorServer

    Public Sub Main(ByVal args As String())
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Serve(listener, AppDomain.CurrentDomain.BaseDirectory)
    End Sub

    ''' <summary>
    ''' Answers each connection's request, read as a proxy gets it: the absolute URL in the request line.
    ''' </summary>
    Public Sub Serve(ByVal listener As TcpListener, ByVal folder As String)
        Do
            Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream)
                Dim url As New Uri(New Uri("http://localhost/"), reader.ReadLine().Split(" "c)(1))
                Do While reader.ReadLine() <> ""
                Loop
                Dim body As Byte() = Text.Encoding.UTF8.GetBytes(Answer(url, folder))
                Dim head As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Type: text/plain; charset=utf-8" & vbCrLf &
                                                                  "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub

    ''' <summary>
    ''' trylogin.php: "1" for a registered e-mail, else "0". olletestdownload.php: "*" and a text for
    ''' an e-mail that isn't registered, else the records of the language asked for, each followed by "@".
    ''' </summary>
    Private Function Answer(ByVal url As Uri, ByVal folder As String) As String
        Dim query As New Dictionary(Of String, String)
        For Each pair As String In url.Query.TrimStart("?"c).Split("&"c)
            Dim parts As String() = pair.Split(New Char() {"="c}, 2)
            If parts.Length = 2 Then query(parts(0)) = Uri.UnescapeDataString(parts(1).Replace("+", " "))
        Next
        Dim email As String = Nothing, language As String = Nothing
        query.TryGetValue("email", email)
        query.TryGetValue("lang", language)
        Dim registered As Boolean = File.ReadAllLines(Path.Combine(folder, "emails.txt")).Contains(email)
        Select Case url.AbsolutePath
            Case "/trylogin.php"
                Return If(registered, "1", "0")
            Case "/olletestdownload.php"
                If Not registered Then Return "*This e-mail is not registered."
                Return String.Concat(From line In File.ReadAllLines(Path.Combine(folder, "tests.txt"))
                                     Where line.Split("#"c)(1) = language Select line & "@")
        End Select
        Return ""
    End Function

End Module
