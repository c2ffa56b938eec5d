' Stand-in for the licence registration web service that the designer's SOAP proxy
' (com/velnevan/www/Service.vb) calls. A licence server can't be had here, so this one always
' refuses: every operation (RegModelForefc30, UnRegister, OldRegModel, NewRegModel,
' PluginRegCheck) answers "0", as a server that does not know the licence. It listens on the
' address given as its argument, by default http://127.0.0.1:18740/, where the designer's
' web service URL setting points.
Module RegistrationService

    Private Const ServiceNamespace As String = "http://www.flyerservice.example/flyers/"

    Sub Main(ByVal args As String())
        Dim listener As New HttpListener()
        listener.Prefixes.Add(If(args.Length > 0, args(0), "http://127.0.0.1:18740/"))
        listener.Start()
        Console.WriteLine("Registration service stand-in listening on " & listener.Prefixes.First())
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Dim request As New XmlDocument()
                request.Load(context.Request.InputStream)
                ' The operation is the first element inside the SOAP body.
                Dim operation As String = request.DocumentElement.FirstChild.FirstChild.LocalName
                Dim answer As String = "<?xml version=""1.0"" encoding=""utf-8""?>" & _
                    "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" & _
                    "<" & operation & "Response xmlns=""" & ServiceNamespace & """><" & operation & "Result>0</" & operation & "Result></" & operation & "Response>" & _
                    "</soap:Body></soap:Envelope>"
                Dim body As Byte() = Text.Encoding.UTF8.GetBytes(answer)
                context.Response.ContentType = "text/xml; charset=utf-8"
                context.Response.OutputStream.Write(body, 0, body.Length)
            Catch ex As Exception
                context.Response.StatusCode = 500
            End Try
            context.Response.Close()
        Loop
    End Sub

End Module
