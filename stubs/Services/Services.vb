' Stand-in for the two outside services the program asks, on one local port:
' - the licence service (/licence/): it refuses every check, login and registration;
' - the update server (/version.txt): it answers the version number given on the command line.
' Usage: StandInServices.exe PORT VERSION
Imports System.Net
Imports System.Text

Module Services
    Sub Main(ByVal args As String())
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://localhost:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("stand-in services on port " & args(0) & ", version " & args(1))
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim answer As String = If(context.Request.Url.AbsolutePath.StartsWith("/licence", StringComparison.Ordinal), "REFUSED", args(1))
            Console.WriteLine(context.Request.HttpMethod & " " & context.Request.Url.AbsolutePath & " -> " & answer)
            Dim body As Byte() = Encoding.UTF8.GetBytes(answer)
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
