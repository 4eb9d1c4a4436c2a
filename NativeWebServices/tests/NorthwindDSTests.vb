Imports NativeWebServices.WSNwindDS
Imports Xunit

<Collection("StandIn")>
Public Class NorthwindDSTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own proxy pointed at
    ''' /wsnwindds.
    ''' </summary>
    Private ReadOnly proxy As New NorthwindDS()

    Public Sub New(ByVal standIn As StandIn)
        proxy.Url = standIn.BaseUrl & "/wsnwindds"
    End Sub

    <Fact>
    Public Sub ReportsReturnDataSetsOfTheSample()
        ' ALFKI ordered Chai twice (16 + 6); the rest once.
        Assert.Equal({"Chai|22", "Côte de Blaye|3", "Ipoh Coffee|20", "Northwoods Cranberry Sauce|21", "Pavlova|15", "Teatime Chocolate Biscuits|2"},
                     StandIn.Rows(proxy.CustomerOrderHistory("ALFKI")))
        ' Shipped in 1997: 10643 (16*18*.75 + 21*40*.75 + 2*9.2*.75) and 10692 (3*263.5*.8 + 20*46); 10702 is not shipped.
        Dim sales As DataTable = proxy.EmployeeSalesByCountry(New Date(1997, 1, 1), New Date(1997, 12, 31)).Tables(0)
        Assert.Equal({"USA|Davolio|Nancy|10643|859.8", "USA|Fuller|Andrew|10692|1552.4"},
                     sales.Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r("Country"), r("LastName"), r("FirstName"), r("OrderID"), r("SaleAmount"))))
        ' Rows are ordered by ShippedDate, so the first row carries the earliest shipping date.
        Assert.Equal(New Date(1997, 9, 2), sales.Rows(0)("ShippedDate"))
        ' A null beginning date is sent as nil, the server binds it as NULL, and BETWEEN NULL AND
        ' a date matches no row.
        Assert.Empty(proxy.EmployeeSalesByCountry(Data.SqlTypes.SqlDateTime.Null, New Date(1997, 12, 31)).Tables(0).Rows)
        ' Beverages ordered in 1997: Chai 216 + 108, Côte de Blaye 632.4 rounded, Ipoh Coffee 920.
        Assert.Equal({"Chai|324", "Côte de Blaye|632", "Ipoh Coffee|920"}, StandIn.Rows(proxy.SalesByCategory("Beverages", "1997")))
        Dim dearest As String() = StandIn.Rows(proxy.TenMostExpensiveProducts())
        Assert.Equal(10, dearest.Length)
        Assert.Equal("Côte de Blaye|263.5", dearest(0))
        ' The server returns at most ten rows, dearest first, so Pavlova at 17.45 is the tenth.
        Assert.Equal("Pavlova|17.45", dearest(9))
    End Sub

    <Fact>
    Public Sub SqlbatchBindsParametersAndReplacesTheCallersArray()
        Dim parameters() As SqlParameter = {New SqlParameter With {.name = "country", .Value = "UK"}}
        Dim sent() As SqlParameter = parameters
        Dim items() As Object = proxy.sqlbatch("SELECT CustomerID FROM Customers WHERE Country = @country", parameters)
        Assert.Equal({"AROUT"}, StandIn.Rows(Assert.IsType(Of DataSet)(items(0))))
        Assert.Equal(0, items(1))
        ' The call is expected to hand back a new array holding the Parameters the server echoes,
        ' with the same name and value.
        Assert.NotSame(sent, parameters)
        Assert.Equal("country", Assert.Single(parameters).name)
        Assert.Equal("UK", parameters(0).Value)
    End Sub

    <Fact>
    Public Sub SqlbatchCountsChangedRowsAndReportsErrors()
        ' Each price is set to itself, so the shared database is unchanged for other tests while
        ' four Beverages rows still count as changed.
        Dim items() As Object = proxy.sqlbatch("UPDATE Products SET UnitPrice = UnitPrice WHERE CategoryID = 1;" & vbLf & "SELECT * FROM Nowhere", Nothing)
        Assert.Equal(4L, Assert.IsType(Of SqlRowCount)(items(0)).Count)
        Dim message As SqlMessage = Assert.IsType(Of SqlMessage)(items(1))
        Assert.Contains("Nowhere", message.Message)
        ' The failing statement starts after the vbLf, so the text before it splits into two lines
        ' and LineNumber is 2; items(2) is the nonzero error code.
        Assert.Equal(2, message.LineNumber)
        Assert.NotEqual(0, Assert.IsType(Of Integer)(items(2)))
    End Sub
End Class
