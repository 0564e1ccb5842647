' Stand-in for the update server that the program asks for a newer version
' (update.php?id=7gif&version=<major><minor><build><revision>). It listens on 127.0.0.1 and the
' program reaches it as its HTTP proxy (http_proxy). It answers "false" when the version asked
' about is not older than the latest version it was started with, else the download address.
' Usage: UpdateServer.exe PORT LATEST_VERSION (for example 8931 1.4.0.0)
Imports System
Imports System.Net
Imports System.Text

Module Program
    Function Main(ByVal args As String()) As Integer
        Dim port As Integer = Integer.Parse(args(0))
        Dim latest As New Version(args(1))
        Dim latestNumber As Long = Long.Parse(latest.Major & latest.Minor & latest.Build & latest.Revision)
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://*:" & port & "/")
        listener.Start()
        Console.WriteLine("update server on 127.0.0.1:" & port & ", latest version " & latest.ToString())
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim query = context.Request.QueryString
            Dim answer As String
            Dim asked As Long
            If context.Request.Url.AbsolutePath.EndsWith("/update.php") AndAlso query("id") = "7gif" AndAlso Long.TryParse(query("version"), asked) Then
                answer = If(asked >= latestNumber, "false", "http://www.updates.example/downloads/7gif-" & latest.ToString() & ".zip")
                context.Response.StatusCode = 200
            Else
                answer = "not found"
                context.Response.StatusCode = 404
            End If
            Console.WriteLine(context.Request.Url.ToString() & " -> " & answer)
            Dim body As Byte() = Encoding.UTF8.GetBytes(answer)
            context.Response.ContentType = "text/plain"
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Function
End Module
