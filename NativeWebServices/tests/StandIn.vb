Imports Xunit

''' <summary>
''' Starts the stand-in server of stubs/ on a free localhost port for the tests of the collection.
''' </summary>
Public Class StandIn
    Implements IDisposable

    Private ReadOnly server As NorthwindStub.NorthwindServer
    Public ReadOnly BaseUrl As String

    Public Sub New()
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        server = New NorthwindStub.NorthwindServer(port)
        server.Start()
        BaseUrl = "http://localhost:" & port
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Stop()
    End Sub

    ''' <summary>
    ''' Each row of the first table as its values joined by "|".
    ''' </summary>
    Public Shared Function Rows(ByVal data As DataSet) As String()
        Return data.Tables(0).Rows.Cast(Of DataRow)().Select(Function(row) String.Join("|", row.ItemArray)).ToArray()
    End Function
End Class

<CollectionDefinition("StandIn")>
Public Class StandInCollection
    Implements ICollectionFixture(Of StandIn)
End Class
