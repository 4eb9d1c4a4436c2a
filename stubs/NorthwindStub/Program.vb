' Stand-in: starts the stand-in Northwind SOAP server on http://localhost:PORT/ and serves until
' the process is stopped.
Module Program
    Sub Main(ByVal args() As String)
        Dim port As Integer = If(args.Length > 0, Integer.Parse(args(0)), 8765)
        Dim server As New NorthwindServer(port)
        server.Start()
        Console.WriteLine("Northwind stand-in listening on http://localhost:" & port & "/ (/wsnwindds, /wsnwindep, /SqlXml30/NwindWS)")
        System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite)
    End Sub
End Module
