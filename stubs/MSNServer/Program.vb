' Stand-in for the MSN messenger service, which no longer exists: starts the line-protocol
' server of Server.vb. Usage: MSNServer.exe [port] [accounts file]; by default port 1863 and
' accounts.txt beside the program.
Module Program
    Sub Main(ByVal args As String())
        Dim port As Integer = 1863
        Dim dataFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "accounts.txt")
        If args.Length > 0 Then port = CInt(args(0))
        If args.Length > 1 Then dataFile = args(1)

        Dim server As New Server(dataFile)
        server.Log = Console.Out
        server.Start(port)
        Console.WriteLine("MSN stand-in server on port " & server.Port & " with the accounts of " & dataFile)
        System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite)
    End Sub
End Module
