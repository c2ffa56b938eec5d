' Starts the stand-in tag service on the address in app.config and serves until the process is stopped.
Module Program
    Sub Main()
        Dim host As New ServiceHost(GetType(MIBPService))
        host.Open()
        Console.WriteLine("Tag service listening on " & host.Description.Endpoints(0).Address.ToString())
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
