Imports System.Web.Services.Protocols
Imports NativeWebServices
Imports Xunit

''' <summary>
''' Puts the class in the StandIn collection, so xUnit builds one StandIn for all classes in it,
''' passes it to each constructor, and runs those classes one after another, not in parallel.
''' </summary>
<Collection("StandIn")>
Public Class LibraryTests

    Private ReadOnly baseUrl As String

    Public Sub New(ByVal standIn As StandIn)
        baseUrl = standIn.BaseUrl
    End Sub

    ''' <summary>
    ''' Waits for the Completed event that start's call raises.
    ''' </summary>
    Private Shared Function Completion(Of T)(ByVal start As Action(Of TaskCompletionSource(Of T))) As T
        ' The start callback must add its Completed handler before it starts the call, since only
        ' that handler completes the source.
        Dim completed As New TaskCompletionSource(Of T)()
        start(completed)
        ' Wait gives False after 30 seconds, so a missing event fails the test instead of hanging
        ' it.
        Assert.True(completed.Task.Wait(30000), "no Completed event")
        Return completed.Task.Result
    End Function

    <Fact>
    Public Sub AsyncCallsRaiseCompletedWithResultAndUserState()
        Dim ds As New WSNwindDS.NorthwindDS With {.Url = baseUrl & "/wsnwindds"}
        Dim dsDone = Completion(Of WSNwindDS.s1MsgTenMostExpensiveProductsSoapInCompletedEventArgs)(
            Sub(c)
                AddHandler ds.s1MsgTenMostExpensiveProductsSoapInCompleted, Sub(s, e) c.SetResult(e)
                ds.s1MsgTenMostExpensiveProductsSoapInAsync("ds")
            End Sub)
        Assert.Equal("ds", dsDone.UserState)
        Assert.Equal("Côte de Blaye|263.5", StandIn.Rows(dsDone.Result)(0))

        Dim ep As New WSNwindEP.NorthwindEP With {.Url = baseUrl & "/wsnwindep"}
        Dim epDone = Completion(Of WSNwindEP.sqlbatchCompletedEventArgs)(
            Sub(c)
                AddHandler ep.sqlbatchCompleted, Sub(s, e) c.SetResult(e)
                ep.sqlbatchAsync("SELECT COUNT(*) AS Products FROM Products", "ep")
            End Sub)
        Assert.Equal("ep", epDone.UserState)
        ' For NorthwindEP the result is raw XML: Any(0) is the SqlRowSet, where the column alias
        ' Products becomes the element holding the count of the 12 sample products.
        Assert.Contains("<Products>12</Products>", epDone.Result.Any(0).OuterXml)

        Dim ws As New WSNwindSqlXml.NwindWS With {.Url = baseUrl & "/SqlXml30/NwindWS"}
        Dim wsDone = Completion(Of WSNwindSqlXml.SalesByCategoryCompletedEventArgs)(
            Sub(c)
                AddHandler ws.SalesByCategoryCompleted, Sub(s, e) c.SetResult(e)
                ws.SalesByCategoryAsync("Confections", "1998", "ws")
            End Sub)
        Assert.Equal("ws", wsDone.UserState)
        ' 7 * 81 * 0.9 = 510.3, rounded.
        Assert.Equal({"Sir Rodney's Marmalade|510"}, StandIn.Rows(CType(wsDone.Result(0), DataSet)))
    End Sub

    <Fact>
    Public Sub FailedAsyncCallSetsErrorAndResultThrows()
        ' No service answers /nowhere, so the server replies with a soap:Fault and status 500,
        ' which the call is expected to report as a SoapException.
        Dim ws As New WSNwindSqlXml.NwindWS With {.Url = baseUrl & "/nowhere"}
        Dim failed = Completion(Of WSNwindSqlXml.CustomerOrderHistoryCompletedEventArgs)(
            Sub(c)
                AddHandler ws.CustomerOrderHistoryCompleted, Sub(s, e) c.SetResult(e)
                ws.CustomerOrderHistoryAsync("ALFKI", "failing")
            End Sub)
        Assert.IsAssignableFrom(Of SoapException)(failed.Error)
        Assert.Equal("failing", failed.UserState)
        ' AsyncCompletedEventArgs wraps Error in a TargetInvocationException when Result is read
        ' after a failed call.
        Assert.Throws(Of Reflection.TargetInvocationException)(Function() failed.Result)
    End Sub

    <Fact>
    Public Sub SoapFaultSurfacesAsSoapException()
        Dim ep As New WSNwindEP.NorthwindEP With {.Url = baseUrl & "/nowhere"}
        Assert.IsAssignableFrom(Of SoapException)(Record.Exception(Sub() ep.TenMostExpensiveProducts()))
    End Sub

    <Fact>
    Public Sub NewProxiesTakeUrlAndCredentialsFromTheSettings()
        ' The library's settings, given local test addresses for this test as a program's config would.
        Dim settings As Configuration.ApplicationSettingsBase = GetType(WSNwindDS.NorthwindDS).Assembly.GetType("NativeWebServices.Settings").GetProperty("Default").GetValue(Nothing)
        ' Each address ends with its setting's name, which ends with the proxy's class name, so
        ' EndsWith below shows that each constructor read its own setting.
        For Each name As String In {"NativeWebServices_WSNwindDS_NorthwindDS", "NativeWebServices_WSNwindEP_NorthwindEP", "NativeWebServices_WSNwindSqlXml_NwindWS"}
            settings(name) = "http://localhost:4000/" & name
        Next
        Try
            For Each proxy As Object In New Object() {New WSNwindDS.NorthwindDS(), New WSNwindEP.NorthwindEP(), New WSNwindSqlXml.NwindWS()}
                Assert.EndsWith(proxy.GetType().Name, proxy.Url)
                ' Without an explicit setting, the flag is expected to stay set after a move to
                ' LOCALHOST:5000, whose host differs only in case, and to be cleared after a move
                ' to localhost:5001.
                Assert.True(proxy.UseDefaultCredentials)
                proxy.Url = "http://LOCALHOST:5000/other"
                Assert.True(proxy.UseDefaultCredentials)
                proxy.Url = "http://localhost:5001/other"
                Assert.False(proxy.UseDefaultCredentials)
            Next
            For Each proxy As Object In New Object() {New WSNwindDS.NorthwindDS(), New WSNwindEP.NorthwindEP(), New WSNwindSqlXml.NwindWS()}
                ' Once the flag is set explicitly, a change of Url is expected to leave it set.
                proxy.UseDefaultCredentials = True
                proxy.Url = "http://localhost:1023/other"
                Assert.True(proxy.UseDefaultCredentials)
            Next
        Finally
            ' Reload rereads the settings from configuration, undoing the changed addresses for
            ' later tests even when an assert fails.
            settings.Reload()
        End Try
    End Sub

    <Fact>
    Public Sub SnoopTracesRequestAndResponseEnvelopes()
        Dim trace As New IO.StringWriter()
        Dim listener As New TextWriterTraceListener(trace)
        ' The library's "Snoop:" lines go to Trace; the listener is removed in Finally so later
        ' tests don't write into this writer.
        Diagnostics.Trace.Listeners.Add(listener)
        Try
            Dim ds As New WSNwindDS.NorthwindDS With {.Url = baseUrl & "/wsnwindds"}
            Assert.Equal({"Beverages"}, StandIn.Rows(ds.sqlbatch("SELECT CategoryName FROM Categories WHERE CategoryID = 1", Nothing)(0)))
        Finally
            Diagnostics.Trace.Listeners.Remove(listener)
        End Try
        Dim text As String = trace.ToString()
        ' [^\n]* keeps a match within one line, so each envelope must be traced whole on the line
        ' after "Snoop: ".
        Assert.Matches("Snoop: <\?xml[^\n]*<soap:Body><sqlbatch [^\n]*WHERE CategoryID = 1</BatchCommands>", text)
        Assert.Matches("Snoop: <\?xml[^\n]*<sqlbatchResponse [^\n]*<Beverages>|Snoop: <\?xml[^\n]*<sqlbatchResponse [^\n]*<CategoryName>Beverages</CategoryName>", text)
    End Sub
End Class
