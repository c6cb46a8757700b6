' Stand-in for the vendor's two web services, on http://127.0.0.1:PORT/ (VendorServer PORT FOLDER).
' Licence service: every .aspx page (getCred, checkPass, WriteUser, WriteCred, sendwelcomemail)
' always refuses, answering NO. Update service: GetdigiVersion.asp answers the version published in
' FOLDER (the text of its file version.txt; empty when there is none), and any other name is served
' as that file of FOLDER.
Imports System.Net

Module Program
    Sub Main(args As String())
        Dim folder As String = IO.Path.GetFullPath(args(1))
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("Vendor stand-in listening on http://127.0.0.1:" & args(0) & "/, publishing " & folder)
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Dim name As String = IO.Path.GetFileName(ctx.Request.Url.AbsolutePath)
            Dim file As String = IO.Path.Combine(folder, name)
            Dim body As Byte() = New Byte() {}
            If name.EndsWith(".aspx", StringComparison.OrdinalIgnoreCase) Then
                body = Text.Encoding.UTF8.GetBytes("NO")
            ElseIf name = "GetdigiVersion.asp" Then
                If IO.File.Exists(IO.Path.Combine(folder, "version.txt")) Then body = Text.Encoding.UTF8.GetBytes(IO.File.ReadAllText(IO.Path.Combine(folder, "version.txt")).Trim())
            ElseIf name <> "" AndAlso IO.File.Exists(file) Then
                body = IO.File.ReadAllBytes(file)
            Else
                ctx.Response.StatusCode = 404
            End If
            Console.WriteLine(ctx.Request.Url.PathAndQuery & " -> " & ctx.Response.StatusCode)
            ctx.Response.ContentLength64 = body.Length
            ctx.Response.OutputStream.Write(body, 0, body.Length)
            ctx.Response.Close()
        Loop
    End Sub
End Module
