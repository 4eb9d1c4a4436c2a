Imports NativeWebServices.WSNwindSqlXml
Imports Xunit

<Collection("StandIn")>
Public Class NwindWSTests

    Private ReadOnly proxy As New NwindWS()

    Public Sub New(ByVal standIn As StandIn)
        ' The address keeps its mixed case; the server matches the path case-insensitively.
        proxy.Url = standIn.BaseUrl & "/SqlXml30/NwindWS"
    End Sub

    <Fact>
    Public Sub ReportsReturnARowSetThenResultCodeZero()
        ' Shipped in 1996: 10308 (10 + 5*17.45), 10355 (25*19 + 25*25), 10383 (2*263.5 + 20*31.23).
        Dim items() As Object = proxy.EmployeeSalesByCountry(New Date(1996, 1, 1), True, New Date(1996, 12, 31), True)
        ' NwindWS returns an object array whose first item is the DataSet; its table holds one row
        ' per shipped order.
        Dim sales As DataTable = Assert.IsType(Of DataSet)(items(0)).Tables(0)
        Assert.Equal({"10308|Buchanan|97.25", "10355|Davolio|1100", "10383|Buchanan|1151.6"},
                     sales.Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r("OrderID"), r("LastName"), r("SaleAmount"))))
        ' The report ends with result code 0, and no other item follows it.
        Assert.Equal(0, items(1))
        Assert.Equal(2, items.Length)
    End Sub
End Class
