''' <summary>
''' Stand-in for the program's update site (its fixed host cannot be had here): a small HTTP server
''' on 127.0.0.1 that serves the files of a folder (by default www beside this project) by the
''' request's path. The program reaches it through http_proxy=http://127.0.0.1:PORT, so the request
''' line may hold an absolute URL ("GET http://host/PLM/PLM.txt HTTP/1.1") or a plain path.
''' Run: mono UpdateSite.exe [port [folder]] (port 8047 by default). Tests call Start and Stop.
''' </summary>
Public Class UpdateSiteServer
    Private Shared TempListener As TcpListener
    Private Shared TempFolder As String

    Shared Sub Main(ByVal Args As String())
        Dim TempPort As Integer = 8047
        Dim TempWww As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "www")

        If Args.Length > 0 Then TempPort = CInt(Args(0))
        If Args.Length > 1 Then TempWww = Args(1)

        TempPort = Start(TempPort, TempWww)
        Console.WriteLine("Update site on http://127.0.0.1:" & TempPort & "/ serving " & Path.GetFullPath(TempWww))
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Starts listening on 127.0.0.1 at Port (0 picks a free one) and returns the port.
    ''' </summary>
    Public Shared Function Start(ByVal Port As Integer, ByVal Folder As String) As Integer
        TempFolder = Folder
        TempListener = New TcpListener(IPAddress.Loopback, Port)
        TempListener.Start()

        Dim TempThread As New Thread(AddressOf AcceptLoop)
        TempThread.IsBackground = True
        TempThread.Start(TempListener)

        Return CType(TempListener.LocalEndpoint, IPEndPoint).Port
    End Function

    Public Shared Sub [Stop]()
        TempListener.Stop()
    End Sub

    Private Shared Sub AcceptLoop(ByVal Listener As Object)
        Do
            Dim TempClient As TcpClient
            Try
                TempClient = Listener.AcceptTcpClient()
            Catch ex As Exception
                ' Stop closed the listener.
                Exit Do
            End Try

            Try
                Answer(TempClient)
            Catch ex As IOException
            End Try
            TempClient.Close()
        Loop
    End Sub

    ''' <summary>
    ''' Reads one request and sends the file at its path, or 404 when there is none.
    ''' </summary>
    Private Shared Sub Answer(ByVal Client As TcpClient)
        Dim TempStream As NetworkStream = Client.GetStream()
        Dim TempReader As New StreamReader(TempStream, Encoding.ASCII)
        Dim TempLine As String = TempReader.ReadLine()

        ' The headers are read and ignored, up to the blank line.
        Do While Not String.IsNullOrEmpty(TempReader.ReadLine())
        Loop
        If IsNothing(TempLine) Then Exit Sub

        ' An absolute URL replaces the base; a plain path is taken against it.
        Dim TempPath As String = Uri.UnescapeDataString(New Uri(New Uri("http://localhost/"), TempLine.Split(" "c)(1)).AbsolutePath)
        Dim TempFile As String = Path.Combine(TempFolder, TempPath.TrimStart("/"c).Replace("/"c, Path.DirectorySeparatorChar))
        Dim TempStatus As String = "200 OK"
        Dim TempType As String = "text/plain; charset=utf-8"
        Dim TempBody As Byte()

        If File.Exists(TempFile) Then
            TempBody = File.ReadAllBytes(TempFile)
            If TempFile.EndsWith(".html") Then TempType = "text/html; charset=utf-8"
        Else
            TempStatus = "404 Not Found"
            TempBody = Encoding.ASCII.GetBytes("Not found: " & TempPath)
        End If

        Dim TempHead As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & TempStatus & ChrW(13) & ChrW(10) _
            & "Content-Type: " & TempType & ChrW(13) & ChrW(10) _
            & "Content-Length: " & TempBody.Length & ChrW(13) & ChrW(10) _
            & "Connection: close" & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10))
        TempStream.Write(TempHead, 0, TempHead.Length)
        TempStream.Write(TempBody, 0, TempBody.Length)
    End Sub
End Class
