' Stand-in for the two web servers QuickClipBoard talks to, which this machine can't reach (see
' the README): the URL shortener's YOURLS-style API (Tools.UrlShorten) and the update server
' (Settings.checkForUpdates and Settings.downloadLatestUpdate). It listens on 127.0.0.1 only.
'
' Usage: StubServer.exe <port> <latest version> <package file>
'   /yourls-api.php?action=shorturl&format=simple&url=U  a short link on the shortener's host, the
'                                                        same one each time for the same U
'   /latest.php?curver=V                                 "new" when V is older than the latest
'                                                        version, else "latest"
'   /latest.php?dl=1                                     the package file
Module StubServer
    Private ReadOnly shortLinks As New Dictionary(Of String, String)

    Sub Main(args As String())
        Dim latest As New Version(args(1))
        Dim package As String = args(2)
        Dim listener As New Net.HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("Stub server listening on 127.0.0.1:" & args(0))
        Do
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Try
                Answer(context, latest, package)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
                context.Response.StatusCode = 500
            End Try
            context.Response.Close()
        Loop
    End Sub

    Private Sub Answer(context As Net.HttpListenerContext, latest As Version, package As String)
        Dim query As Specialized.NameValueCollection = context.Request.QueryString
        Select Case context.Request.Url.AbsolutePath
            Case "/yourls-api.php"
                Dim url As String = query("url")
                If query("action") <> "shorturl" OrElse String.IsNullOrEmpty(url) Then
                    context.Response.StatusCode = 400
                Else
                    If Not shortLinks.ContainsKey(url) Then shortLinks(url) = "https://shortener.example/" & (shortLinks.Count + 1)
                    Reply(context, shortLinks(url))
                End If
            Case "/latest.php"
                If query("dl") = "1" Then
                    Dim bytes As Byte() = IO.File.ReadAllBytes(package)
                    context.Response.ContentType = "application/zip"
                    context.Response.OutputStream.Write(bytes, 0, bytes.Length)
                ElseIf New Version(query("curver")) < latest Then
                    Reply(context, "new")
                Else
                    Reply(context, "latest")
                End If
            Case Else
                context.Response.StatusCode = 404
        End Select
    End Sub

    Private Sub Reply(context As Net.HttpListenerContext, answer As String)
        Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(answer)
        context.Response.ContentType = "text/plain"
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub
End Module
