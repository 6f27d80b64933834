' Stand-in for the update site, which can't be had here: serves the files of a folder over HTTP
' on a loopback port, for any host name, so that a request for
' http://updates.example/check/updateCHK.html sent through http_proxy=http://127.0.0.1:PORT
' gets FOLDER/check/updateCHK.html. A missing file gets 404.
' Usage: mono UpdateSite.exe FOLDER PORT
Imports System.IO
Imports System.Net

Module Program

    Sub Main(ByVal args As String())
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://+:" & args(1) & "/")
        listener.Start()
        Console.WriteLine("Serving " & args(0) & " on port " & args(1))
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim filePath As String = Path.Combine(args(0), context.Request.Url.AbsolutePath.TrimStart("/"c))
            If File.Exists(filePath) Then
                Dim body As Byte() = File.ReadAllBytes(filePath)
                context.Response.OutputStream.Write(body, 0, body.Length)
            Else
                context.Response.StatusCode = 404
            End If
            context.Response.Close()
        Loop
    End Sub

End Module
