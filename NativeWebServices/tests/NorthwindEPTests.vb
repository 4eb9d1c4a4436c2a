Imports NativeWebServices.WSNwindEP
Imports Xunit

<Collection("StandIn")>
Public Class NorthwindEPTests

    Private ReadOnly proxy As New NorthwindEP()

    Public Sub New(ByVal standIn As StandIn)
        proxy.Url = standIn.BaseUrl & "/wsnwindep"
    End Sub

    ''' <summary>
    ''' The values of each row element of a raw SqlRowSet, joined by "|".
    ''' </summary>
    Private Shared Function RawRows(ByVal rowSet As Xml.XmlNode) As String()
        ' Fails early when the node is not a rowset, such as a result code.
        Assert.Equal("SqlRowSet", rowSet.LocalName)
        ' A diffgram holds the dataset element, whose children are the rows; each row's child
        ' elements give the column values in order.
        Return rowSet.SelectNodes("//*[local-name()='diffgram']/*/*").Cast(Of Xml.XmlNode)().
            Select(Function(row) String.Join("|", row.ChildNodes.Cast(Of Xml.XmlNode)().Select(Function(value) value.InnerText))).ToArray()
    End Function

    <Fact>
    Public Sub ReportsReturnTheRawRowSet()
        ' ANATR's report comes back as raw nodes: the rowset first, then the result code.
        Dim any() As Xml.XmlNode = proxy.CustomerOrderHistory("ANATR").Any
        Assert.Equal({"Aniseed Syrup|1", "Chef Anton's Cajun Seasoning|10", "Pavlova|5", "Sir Rodney's Marmalade|7"}, RawRows(any(0)))
        Assert.Equal("SqlResultCode", any(1).LocalName)
    End Sub

    <Fact>
    Public Sub SqlbatchReturnsTheRawResultStream()
        Dim any() As Xml.XmlNode = proxy.sqlbatch("SELECT CategoryName FROM Categories ORDER BY CategoryID").Any
        Assert.Equal({"Beverages", "Condiments", "Confections"}, RawRows(any(0)))
        ' After the rowset comes the result code, 0 for a batch that raised no error.
        Assert.Equal("0", any(1).InnerText)
    End Sub
End Class
