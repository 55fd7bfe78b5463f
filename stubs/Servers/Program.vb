' Starts one stand-in server on 127.0.0.1: Servers.exe <service> <port>, e.g. Servers.exe guardata 18731.
Public Module Program

    Public Function Main(ByVal args As String()) As Integer
        If args.Length <> 2 Then
            Console.Error.WriteLine("usage: Servers.exe <guardata|licence|dbminetraws|minetraconfig> <port>")
            Return 2
        End If
        Dim port As Integer = Integer.Parse(args(1))
        Dim host As ServiceHost
        Select Case args(0).ToLowerInvariant()
            Case "guardata"
                host = GuardataServer.Start(port)
            Case "licence"
                host = LicenseService.Start(port)
            Case "dbminetraws"
                host = DbMinetraWSService.Start(port)
            Case "minetraconfig"
                host = MinetraConfigService.Start(port)
            Case Else
                Console.Error.WriteLine("unknown service: " & args(0))
                Return 2
        End Select
        Console.WriteLine(args(0) & " listening on " & host.Description.Endpoints(0).Address.ToString())
        ' Blocks forever so the host keeps serving; the process ends only when killed.
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
        Return 0
    End Function

End Module
