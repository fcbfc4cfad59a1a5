''' <summary>
''' Stand-in for the video site's playlist search page (http://so.tudou.com/psearch/keyword),
''' which cannot be reached from here. It listens on 127.0.0.1 and answers requests sent to it
''' as an HTTP proxy: it keeps the playlists of playlists.txt (name, video count, creator and
''' address, tab-separated) whose name holds the keyword, and writes them into a GB2312 page
''' with the markers of the program's own Resources.resx.
''' </summary>
Public Class SearchSite
    Const SearchPage As String = "http://so.tudou.com/psearch/"
    Private Shared ReadOnly Markers As New Resources.ResourceManager("Markers", GetType(SearchSite).Assembly)
    Private ReadOnly listener As TcpListener
    Private ReadOnly playlists() As String

    ''' <summary>Starts the stand-in at the port given as the first argument and keeps it running.</summary>
    Public Shared Sub Main(ByVal args() As String)
        Dim site As New SearchSite(CInt(args(0)))
        Console.WriteLine("Search site stand-in listening on 127.0.0.1:{0}", site.Port)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>Listens at the port given, or at a free one for 0, and answers in the background.</summary>
    Public Sub New(ByVal port As Integer)
        Using reader As New IO.StreamReader(GetType(SearchSite).Assembly.GetManifestResourceStream("playlists.txt"), Encoding.UTF8)
            playlists = reader.ReadToEnd().Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
        listener = New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim server As New Threading.Thread(AddressOf Serve)
        server.IsBackground = True
        server.Start()
    End Sub

    Public ReadOnly Property Port() As Integer
        Get
            Return DirectCast(listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Private Sub Serve()
        Do
            Try
                Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                    Dim reader As New IO.StreamReader(stream, Encoding.ASCII)
                    ' The request line of a proxy request carries the full address.
                    Dim target As String = reader.ReadLine().Split(" "c)(1)
                    Do Until reader.ReadLine() = ""
                    Loop
                    Dim status As String = "200 OK"
                    Dim body() As Byte = {}
                    If target.StartsWith(SearchPage) Then
                        body = Encoding.GetEncoding("GB2312").GetBytes(Page(Uri.UnescapeDataString(target.Substring(SearchPage.Length))))
                    Else
                        status = "404 Not Found"
                    End If
                    Dim head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf &
                        "Content-Type: text/html; charset=gb2312" & vbCrLf &
                        "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    stream.Write(head, 0, head.Length)
                    stream.Write(body, 0, body.Length)
                End Using
            Catch ex As Exception
                Console.WriteLine("Search site stand-in: {0}", ex.Message)
            End Try
        Loop
    End Sub

    ''' <summary>The result page for a keyword: one entry for each playlist whose name holds it.</summary>
    Private Function Page(ByVal keyword As String) As String
        Dim html As New StringBuilder("<html><body>" & Markers.GetString("ddname1"))
        For Each line As String In playlists
            Dim fields() As String = line.Split(ControlChars.Tab)
            If keyword <> "" AndAlso fields(0).Contains(keyword) Then
                html.Append(Markers.GetString("ddnamex1") &
                    Markers.GetString("doudanurl1") & fields(3) & Markers.GetString("doudanurl2") &
                    Markers.GetString("doudanname1") & fields(0) & Markers.GetString("doudanname2") & "</a>" &
                    "<p>视频数：" & fields(1) & "</p>" &
                    Markers.GetString("doudancj1") & fields(2) & Markers.GetString("doudancj2") &
                    Markers.GetString("ddnamex2"))
            End If
        Next
        Return html.Append(Markers.GetString("ddname2") & "</body></html>").ToString()
    End Function
End Class
